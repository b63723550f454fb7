' Links combo boxes on the form to routines that enable or disable related controls. Each
' SelectedIndexChanged handler reads the new SelectedIndex and passes it unchanged to one
' ChngEnable routine. Each VisibleChanged handler passes 0 while its combo box is hidden, and the
' real SelectedIndex once it is shown again. ComboBox32, ComboBox40 and ComboBox46 feed the same
' routine from both events, so the last event raised decides the enabled state. No state is kept
' here, and every handler ends in a Catch whose reporting branch can never run.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits Form

    ''' <summary>
    ''' Forwards ComboBox8's selection to ChngEnableCompPhsOvCurr_GrpBx4. SelectedIndexChanged fires
    ''' for programmatic changes as well as user picks, so loading values into the combo box runs
    ''' the callee too.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox8.SelectedIndexChanged
        Try
            ' The -1 start value is overwritten at once. SelectedIndex itself is -1 whenever
            ' nothing is selected, so the callee can still receive -1 and must accept it.
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox8.SelectedIndex
            ' The raw index is passed on, and only the callee turns it into an enabled state.
            ' Reordering or inserting items in ComboBox8 changes what each index means to that
            ' routine.
            ChngEnableCompPhsOvCurr_GrpBx4(SelectInd)
        Catch ex As Exception
            ' True = False is constant False, so the MessageBox never appears. Any exception from
            ' the callee stops here silently, and the handler returns as if it had succeeded.
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox8_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox18 drives the B variant's group 1. Across the B routines the combo numbers (18, 13,
    ''' 15, 10) do not rise with the group numbers, so trace a mapping through the Handles clause
    ''' and the call, not through the control name.
    ''' </summary>
    Private Sub ComboBox18_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox18.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox18.SelectedIndex
            ' Whatever this routine leaves half done before an exception is not rolled back,
            ' because the Catch below does nothing.
            ChngEnableCompPhsOvCurrB_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox18_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox13 feeds group 2 of the B variant, using the same read-and-forward pattern as
    ''' ComboBox8.
    ''' </summary>
    Private Sub ComboBox13_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox13.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox13.SelectedIndex
            ChngEnableCompPhsOvCurrB_GrpBx2(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox13_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox15 feeds group 3 of the B variant.
    ''' </summary>
    Private Sub ComboBox15_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox15.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox15.SelectedIndex
            ChngEnableCompPhsOvCurrB_GrpBx3(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox15_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox10 feeds group 4 of the B variant, which completes the four B groups.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox10.SelectedIndex
            ChngEnableCompPhsOvCurrB_GrpBx4(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox10_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The C variant follows the same layout as B, with combo boxes 28, 23, 25 and 20 mapped to
    ''' groups 1 to 4 in that order.
    ''' </summary>
    Private Sub ComboBox28_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox28.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox28.SelectedIndex
            ChngEnableCompPhsOvCurrC_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox28_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox23 feeds group 2 of the C variant.
    ''' </summary>
    Private Sub ComboBox23_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox23.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox23.SelectedIndex
            ChngEnableCompPhsOvCurrC_GrpBx2(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox23_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' ComboBox25 feeds group 3 of the C variant.
    ''' </summary>
    Private Sub ComboBox25_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox25.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox25.SelectedIndex
            ChngEnableCompPhsOvCurrC_GrpBx3(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox25_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox20 feeds group 4 of the C variant.
    ''' </summary>
    Private Sub ComboBox20_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox20.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox20.SelectedIndex
            ChngEnableCompPhsOvCurrC_GrpBx4(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox20_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Re-applies group 1 of the NegSeq routine when ComboBox32 is shown or hidden, so the enabled
    ''' state does not keep using a selection that is no longer on screen.
    ''' </summary>
    Private Sub ComboBox32_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox32.VisibleChanged
        Try
            ' Visible also reads False when a containing control is hidden, so this branch can run
            ' even though nobody touched ComboBox32 itself.
            If ComboBox32.Visible = False Then
                ' Hidden means the callee gets 0 regardless of the selection. For example, if
                ' index 2 is selected and the combo box is hidden, the routine sees 0.
                ' SelectedIndex stays 2, because this handler never writes it.
                ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(0)
            Else
                ' When the combo box is shown again, the stored selection is applied. In the
                ' example above, index 2 reaches the routine again, and a combo box with no
                ' selection passes -1.
                ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(ComboBox32.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox32_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Calls the same routine as ComboBox32_VisibleChanged, so whichever of the two events fires
    ''' last sets the state. Changing the selection while the combo box is hidden passes the real
    ''' index, not 0.
    ''' </summary>
    Private Sub ComboBox32_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox32.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox32.SelectedIndex
            ChngEnableCompNegSeqOvCurr_GrpBx1_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox33_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox35 feeds group 2 of the NegSeq routine through SelectedIndexChanged only. It has no
    ''' visibility handler here, so hiding it leaves the last applied state in place.
    ''' </summary>
    Private Sub ComboBox35_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox35.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox35.SelectedIndex
            ChngEnableCompNegSeqOvCurr_GrpBx2_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox35_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Applies the ComboBox32 visibility rule to the B variant: 0 while hidden, the current
    ''' SelectedIndex while visible.
    ''' </summary>
    Private Sub ComboBox40_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox40.VisibleChanged
        Try
            If ComboBox40.Visible = False Then
                ' The fixed 0 means group 1 of the B variant falls back to whatever the callee
                ' does for index 0 whenever ComboBox40 cannot be seen.
                ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc(0)
            Else
                ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc(ComboBox40.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox40_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Shares ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc with the visibility handler above, so the
    ''' latest event wins.
    ''' </summary>
    Private Sub ComboBox40_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox40.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox40.SelectedIndex
            ChngEnableCompNegSeqOvCurrB_GrpBx1_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox40_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox36 drives group 2 of the B variant from selection changes only.
    ''' </summary>
    Private Sub ComboBox36_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox36.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox36.SelectedIndex
            ChngEnableCompNegSeqOvCurrB_GrpBx2_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox36_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same visibility rule to the C variant for ComboBox46.
    ''' </summary>
    Private Sub ComboBox46_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox46.VisibleChanged
        Try
            If ComboBox46.Visible = False Then
                ' As with the other hidden cases, 0 is passed, and SelectedIndex is left unchanged
                ' for when the combo box reappears.
                ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc(0)
            Else
                ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc(ComboBox46.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox46_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Pairs with ComboBox46_VisibleChanged, and both call ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc.
    ''' </summary>
    Private Sub ComboBox46_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox46.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox46.SelectedIndex
            ChngEnableCompNegSeqOvCurrC_GrpBx1_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox46_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox42 feeds group 2 of the C variant from selection changes only.
    ''' </summary>
    Private Sub ComboBox42_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox42.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox42.SelectedIndex
            ChngEnableCompNegSeqOvCurrC_GrpBx2_Fnc(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox42_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox49, ComboBox48 and ComboBox50 each drive a single group 1 routine: the unsuffixed, B
    ''' and C forms of ChngEnableCompBrokenCond.
    ''' </summary>
    Private Sub ComboBox49_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox49.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox49.SelectedIndex
            ChngEnableCompBrokenCond_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox49_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox48 feeds the B form of the BrokenCond routine.
    ''' </summary>
    Private Sub ComboBox48_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox48.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox48.SelectedIndex
            ChngEnableCompBrokenCondB_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox48_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox50 feeds the C form of the BrokenCond routine.
    ''' </summary>
    Private Sub ComboBox50_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox50.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox50.SelectedIndex
            ChngEnableCompBrokenCondC_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox50_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The EarthFault routines have two groups per variant. Combo boxes 53 and 55 feed the
    ''' unsuffixed form, 59 and 56 the B form, and 64 and 61 the C form.
    ''' </summary>
    Private Sub ComboBox53_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox53.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox53.SelectedIndex
            ChngEnableCompEarthFault_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox53_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox55 feeds group 2 of the unsuffixed EarthFault routine.
    ''' </summary>
    Private Sub ComboBox55_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox55.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox55.SelectedIndex
            ChngEnableCompEarthFault_GrpBx2(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox55_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox59 feeds group 1 of the B form of the EarthFault routine.
    ''' </summary>
    Private Sub ComboBox59_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox59.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox59.SelectedIndex
            ChngEnableCompEarthFaultB_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox59_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox56 feeds group 2 of the B form.
    ''' </summary>
    Private Sub ComboBox56_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox56.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox56.SelectedIndex
            ChngEnableCompEarthFaultB_GrpBx2(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox56_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox64 feeds group 1 of the C form.
    ''' </summary>
    Private Sub ComboBox64_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox64.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox64.SelectedIndex
            ChngEnableCompEarthFaultC_GrpBx1(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox64_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox61 feeds group 2 of the C form.
    ''' </summary>
    Private Sub ComboBox61_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox61.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox61.SelectedIndex
            ChngEnableCompEarthFaultC_GrpBx2(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox61_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each ColdLoadA group has two routines. The _Sta one is driven by one combo box's selection,
    ''' here ComboBox74. The _Fnc one is driven by a second combo box's visibility, here ComboBox83.
    ''' The two combo boxes do not call each other's routines.
    ''' </summary>
    Private Sub ComboBox74_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox74.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox74.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx1_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox74_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Drives ChngEnableCompColdLoadA_GrpBx1_Fnc only from ComboBox83's visibility. Selection
    ''' changes on ComboBox83 reach this routine only when the combo box is next shown.
    ''' </summary>
    Private Sub ComboBox83_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox83.VisibleChanged
        Try
            If ComboBox83.Visible = False Then
                ' A hidden ComboBox83 gives the routine 0, whatever was last picked in it.
                ChngEnableCompColdLoadA_GrpBx1_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx1_Fnc(ComboBox83.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox83_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox72 feeds the _Sta routine of ColdLoadA group 2.
    ''' </summary>
    Private Sub ComboBox72_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox72.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox72.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx2_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox72_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox86 gives ColdLoadA group 2's _Fnc routine 0 while hidden and its selection while
    ''' visible.
    ''' </summary>
    Private Sub ComboBox86_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox86.VisibleChanged
        Try
            If ComboBox86.Visible = False Then
                ChngEnableCompColdLoadA_GrpBx2_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx2_Fnc(ComboBox86.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox86_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox73 feeds the _Sta routine of ColdLoadA group 3.
    ''' </summary>
    Private Sub ComboBox73_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox73.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox73.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx3_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox73_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox89 drives the _Fnc routine of ColdLoadA group 3 through visibility only.
    ''' </summary>
    Private Sub ComboBox89_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox89.VisibleChanged
        Try
            If ComboBox89.Visible = False Then
                ChngEnableCompColdLoadA_GrpBx3_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx3_Fnc(ComboBox89.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox89_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox75 feeds the _Sta routine of ColdLoadA group 4.
    ''' </summary>
    Private Sub ComboBox75_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox75.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox75.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx4_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox75_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox92 drives the _Fnc routine of ColdLoadA group 4 through visibility. A selection of
    ''' -1 is passed through if the combo box is shown with nothing picked.
    ''' </summary>
    Private Sub ComboBox92_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox92.VisibleChanged
        Try
            If ComboBox92.Visible = False Then
                ChngEnableCompColdLoadA_GrpBx4_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx4_Fnc(ComboBox92.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox92_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Group 5 uses ComboBox137 for _Sta and ComboBox129 for _Fnc. The numbers break the pattern of
    ''' groups 1 to 4, so look them up by the Handles clause.
    ''' </summary>
    Private Sub ComboBox137_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox137.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox137.SelectedIndex
            ChngEnableCompColdLoadA_GrpBx5_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox137_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox129 gives ColdLoadA group 5's _Fnc routine 0 while hidden and its SelectedIndex once
    ''' shown.
    ''' </summary>
    Private Sub ComboBox129_VisibleChanged(sender As Object, e As EventArgs) Handles ComboBox129.VisibleChanged
        Try
            If ComboBox129.Visible = False Then
                ChngEnableCompColdLoadA_GrpBx5_Fnc(0)
            Else
                ChngEnableCompColdLoadA_GrpBx5_Fnc(ComboBox129.SelectedIndex)
            End If

        Catch ex As Exception
            If False = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox129_VisibleChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ComboBox78 feeds the _Sta routine of ColdLoadB group 1. This is the only ColdLoadB routine
    ''' wired here, and it has no visibility counterpart.
    ''' </summary>
    Private Sub ComboBox78_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox78.SelectedIndexChanged
        Try
            Dim SelectInd As Integer = -1
            SelectInd = ComboBox78.SelectedIndex
            ChngEnableCompColdLoadB_GrpBx1_Sta(SelectInd)
        Catch ex As Exception
            If True = False Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox78_SelectedIndexChanged()" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

End Class
End Namespace
