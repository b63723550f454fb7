' Handles combo-box and IEC104 events and lays out the phase overcurrent setting rows inside group
' boxes. Each protection combo box passes its selected index to a ChngEnable... method. Each
' IEC104 NumericUpDown and TrackBar pair mirrors its value in both directions. The helpers work in
' matched pairs: an ..._UnVisible method hides a fixed set of controls, and the Set..._Height
' method of the same name restacks that same set into rows 35 pixels apart from a given top. Most
' methods catch any exception and report it only when MBVariable.FlagMsgBox_Exception is True,
' while exceptions from the IEC104 handlers are not caught here.
Namespace D9001D
Partial Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region " Tab, GroupBox Protection Events "

    ''' <summary>
    ''' SelectedIndex is -1 when no item is selected, so ChngEnableCompVoltProtecB_GrpBx3 can
    ''' receive -1 as well as a real item index. The -1 given to f at declaration is always
    ''' overwritten before use.
    ''' </summary>
    Private Sub ComboBox130_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox130.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox130.SelectedIndex
            ChngEnableCompVoltProtecB_GrpBx3(f)
        Catch ex As Exception
            ' When the flag is False, the exception is swallowed and the event ends without any
            ' notice, so a failing ChngEnable call leaves the controls as they were at the point
            ' of failure.
            If MBVariable.FlagMsgBox_Exception = True Then
                ' The message puts a location text and the exception message on separate lines,
                ' under the shared program title, with a single OK button.
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox130_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as above. Only the pairing between ComboBox126 and the GrpBx4 method sets this
    ''' handler apart, so changing which combo box drives which group means editing the Handles
    ''' clause or the call.
    ''' </summary>
    Private Sub ComboBox126_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox126.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox126.SelectedIndex
            ChngEnableCompVoltProtecB_GrpBx4(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox126_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The C-suffixed handlers for groups 1 to 4 repeat the B pattern. Each combo box drives
    ''' exactly one ChngEnableCompVoltProtecC method.
    ''' </summary>
    Private Sub ComboBox148_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox148.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox148.SelectedIndex
            ChngEnableCompVoltProtecC_GrpBx1(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox148_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ComboBox144_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox144.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox144.SelectedIndex
            ChngEnableCompVoltProtecC_GrpBx2(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox144_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ComboBox142_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox142.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox142.SelectedIndex
            ChngEnableCompVoltProtecC_GrpBx3(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox142_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ComboBox138_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox138.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox138.SelectedIndex
            ChngEnableCompVoltProtecC_GrpBx4(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox138_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The three negative-sequence handlers each drive a different method (plain, B and C
    ''' variants), all for group 1. A -1 index is passed on unchanged when the selection is cleared.
    ''' </summary>
    Private Sub ComboBox117_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox117.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox117.SelectedIndex
            ChngEnableCompNegativeSeqOverVoltage_GrpBx1(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox117_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ComboBox119_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox119.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox119.SelectedIndex
            ChngEnableCompNegativeSeqOverVoltageB_GrpBx1(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox119_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub ComboBox125_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox125.SelectedIndexChanged
        Try
            Dim f As Integer = -1
            f = ComboBox125.SelectedIndex
            ChngEnableCompNegativeSeqOverVoltageC_GrpBx1(f)
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/ComboBox125_SelectedIndexChanged()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region


#Region " Tab, GroupBox IEC104 Events "

    ''' <summary>
    ''' Convert.ToInt32 on a Decimal rounds to the nearest even whole number: 2.5 becomes 2 and 3.5
    ''' becomes 4. A spinner value with decimals therefore moves the slider only to the rounded
    ''' step. A result outside the TrackBar's Minimum..Maximum throws ArgumentOutOfRangeException,
    ''' which is not caught here, so the two controls' ranges must agree.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_CA2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_CA2.ValueChanged
        TrckBr_IEC104_CA2.Value = Convert.ToInt32(NumUpDwn_IEC104_CA2.Value)
    End Sub

    ''' <summary>
    ''' Scroll is raised only by user movement of the slider, not by the programmatic Value
    ''' assignment in the spinner handler, so the pair does not loop. Setting the spinner raises its
    ''' ValueChanged, which writes the same whole number back to the slider.
    ''' </summary>
    Private Sub TrckBr_IEC104_CA2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_CA2.Scroll
        NumUpDwn_IEC104_CA2.Value = TrckBr_IEC104_CA2.Value
    End Sub

    ''' <summary>
    ''' Same two-way mirroring for CA1. An out-of-range value on either side throws from the Value
    ''' setter and escapes the handler.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_CA1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_CA1.ValueChanged
        TrckBr_IEC104_CA1.Value = Convert.ToInt32(NumUpDwn_IEC104_CA1.Value)
    End Sub

    Private Sub TrckBr_IEC104_CA1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_CA1.Scroll
        NumUpDwn_IEC104_CA1.Value = TrckBr_IEC104_CA1.Value
    End Sub

    ''' <summary>
    ''' Same mirroring for IOA3. Because the slider holds only integers, any fractional part in the
    ''' spinner is lost on the slider side but kept in the spinner.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_IOA3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_IOA3.ValueChanged
        TrckBr_IEC104_IOA3.Value = Convert.ToInt32(NumUpDwn_IEC104_IOA3.Value)
    End Sub

    Private Sub TrckBr_IEC104_IOA3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_IOA3.Scroll
        NumUpDwn_IEC104_IOA3.Value = TrckBr_IEC104_IOA3.Value
    End Sub

    ''' <summary>
    ''' Same mirroring for Period. A slider drag writes a whole number into the spinner, replacing
    ''' any decimal value the spinner held.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_Period_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_Period.ValueChanged
        TrckBr_IEC104_Period.Value = Convert.ToInt32(NumUpDwn_IEC104_Period.Value)
    End Sub

    Private Sub TrckBr_IEC104_Period_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_Period.Scroll
        NumUpDwn_IEC104_Period.Value = TrckBr_IEC104_Period.Value
    End Sub

    ''' <summary>
    ''' Fractional values are rounded before they reach the slider, so the slider shows whole steps
    ''' while the spinner keeps the exact decimal until the slider is dragged.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_DeadBand_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_DeadBand.ValueChanged
        TrckBr_IEC104_DeadBand.Value = Convert.ToInt32(NumUpDwn_IEC104_DeadBand.Value)
    End Sub

    Private Sub TrckBr_IEC104_DeadBand_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_DeadBand.Scroll
        NumUpDwn_IEC104_DeadBand.Value = TrckBr_IEC104_DeadBand.Value
    End Sub

    ''' <summary>
    ''' Same mirroring for SboTimeout. The spinner's ValueChanged fires only when the value actually
    ''' changes, so re-entering the current value does not touch the slider.
    ''' </summary>
    Private Sub NumUpDwn_IEC104_SboTimeout_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_IEC104_SboTimeout.ValueChanged
        TrckBr_IEC104_SboTimeout.Value = Convert.ToInt32(NumUpDwn_IEC104_SboTimeout.Value)
    End Sub

    Private Sub TrckBr_IEC104_SboTimeout_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_IEC104_SboTimeout.Scroll
        NumUpDwn_IEC104_SboTimeout.Value = TrckBr_IEC104_SboTimeout.Value
    End Sub

#End Region


#Region " Helper Functions "

    ''' <summary>
    ''' Hides the 27 controls that SetAllCompPhsOvCurr_GrpBx1_Height positions. A control added to
    ''' one list should be added to the other as well. Hidden controls keep their Top and their
    ''' values, and only Visible changes.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx1_UnVisible()
        ' If an assignment throws, the controls before it stay hidden and those after it stay as
        ' they were, leaving the group partly hidden.
        Try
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
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx1_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets Height, not length or width. A Nothing group box raises NullReferenceException, which
    ''' ends up in the Catch and changes nothing.
    ''' </summary>
    Private Sub SetGrpBxLength(ByVal argGrpbx As GroupBox, ByVal len As Integer)
        Try
            argGrpbx.Height = len
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetGrpBxLength()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this method sets only Top; no height or visibility changes. Rows are 35
    ''' pixels apart, relative to the parent's client area. For example, a topValue of 10 places the
    ''' nine rows at 10, 45, 80, 115, 150, 185, 220, 255 and 290. A control taller than 35 pixels
    ''' would overlap the next row.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx1_Height(ByVal topValue As Integer)
        ' A failure partway through leaves earlier controls at their new Top and later ones at
        ' their old Top.
        Try
            Lbl_PF_PhsOvCurr_Drct_A.Top = topValue
            CmbBx_PF_PhsOvCurr_Drct_A.Top = topValue
            Lbl_PF_PhsOvCurr_CurrIn_A.Top = topValue + 35
            TrckBr_PhO_CurrIN.Top = topValue + 35
            NumUpDwn_PhO_CurrIN.Top = topValue + 35
            ' This third row holds four controls: a label, TrackBar1, NumericUpDown1 and Label3,
            ' all at the same Top.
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
            ' This row holds only a label and ComboBox2, with no slider or spinner.
            Label12.Top = topValue + 245
            ComboBox2.Top = topValue + 245
            ' This last row holds four controls, ending with Label14. Its offset of 280 plus the
            ' row height sets how tall the group box must be to show the whole stack.
            Label13.Top = topValue + 280
            TrackBar6.Top = topValue + 280
            NumericUpDown6.Top = topValue + 280
            Label14.Top = topValue + 280
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx1_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 27 controls that SetAllCompPhsOvCurr_GrpBx2_Height positions, in the same row
    ''' order. The two lists must change together.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx2_UnVisible()
        Try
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
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx2_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same nine offsets (0 to 280 in steps of 35) as group 1, so both groups line up row
    ''' for row when given the same topValue. Only Top is set.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label18.Top = topValue
            ComboBox3.Top = topValue
            Label22.Top = topValue + 35
            TrackBar13.Top = topValue + 35
            NumericUpDown13.Top = topValue + 35
            ' Like group 1's third row, this row carries a trailing label, Label17, next to the
            ' slider and spinner.
            Label16.Top = topValue + 70
            TrackBar12.Top = topValue + 70
            NumericUpDown12.Top = topValue + 70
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
            Label4.Top = topValue + 245
            ComboBox1.Top = topValue + 245
            Label1.Top = topValue + 280
            TrackBar7.Top = topValue + 280
            NumericUpDown7.Top = topValue + 280
            Label2.Top = topValue + 280
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx2_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of the three-row group 3 layout, the same set that
    ''' SetAllCompPhsOvCurr_GrpBx3_Height moves.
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
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx3_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stacks three rows at topValue, +35 and +70. For example, a topValue of 25 gives rows at 25,
    ''' 60 and 95. The last row ends with Label7.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label9.Top = topValue
            ComboBox6.Top = topValue
            Label19.Top = topValue + 35
            TrackBar15.Top = topValue + 35
            NumericUpDown15.Top = topValue + 35
            Label5.Top = topValue + 70
            TrackBar14.Top = topValue + 70
            NumericUpDown14.Top = topValue + 70
            Label7.Top = topValue + 70
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx3_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of group 4, matching SetAllCompPhsOvCurr_GrpBx4_Height one for one.
    ''' </summary>
    Private Sub AllCompPhsOvCurr_GrpBx4_UnVisible()
        Try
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
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurr_GrpBx4_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same three-row spacing as group 3, so a topValue of 25 again gives 25, 60 and 95.
    ''' The last row ends with Label23.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurr_GrpBx4_Height(ByVal topValue As Integer)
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
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurr_GrpBx4_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 27 controls of the B variant of group 1, the same set and order that
    ''' SetAllCompPhsOvCurrB_GrpBx1_Height positions.
    ''' </summary>
    Private Sub AllCompPhsOvCurrB_GrpBx1_UnVisible()
        Try
            Label58.Visible = False
            ComboBox17.Visible = False
            Label60.Visible = False
            TrackBar35.Visible = False
            NumericUpDown35.Visible = False
            Label56.Visible = False
            TrackBar34.Visible = False
            NumericUpDown34.Visible = False
            Label57.Visible = False
            Label55.Visible = False
            TrackBar33.Visible = False
            NumericUpDown33.Visible = False
            Label54.Visible = False
            TrackBar32.Visible = False
            NumericUpDown32.Visible = False
            Label53.Visible = False
            TrackBar31.Visible = False
            NumericUpDown31.Visible = False
            Label52.Visible = False
            TrackBar30.Visible = False
            NumericUpDown30.Visible = False
            Label51.Visible = False
            ComboBox16.Visible = False
            Label49.Visible = False
            TrackBar29.Visible = False
            NumericUpDown29.Visible = False
            Label50.Visible = False
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrB_GrpBx1_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Uses the nine-row, 35-pixel layout of group 1 on the B controls. A topValue of 0 puts the
    ''' combo-box row at 245 and the last row at 280.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrB_GrpBx1_Height(ByVal topValue As Integer)
        Try
            Label58.Top = topValue
            ComboBox17.Top = topValue
            Label60.Top = topValue + 35
            TrackBar35.Top = topValue + 35
            NumericUpDown35.Top = topValue + 35
            Label56.Top = topValue + 70
            TrackBar34.Top = topValue + 70
            NumericUpDown34.Top = topValue + 70
            Label57.Top = topValue + 70
            Label55.Top = topValue + 105
            TrackBar33.Top = topValue + 105
            NumericUpDown33.Top = topValue + 105
            Label54.Top = topValue + 140
            TrackBar32.Top = topValue + 140
            NumericUpDown32.Top = topValue + 140
            Label53.Top = topValue + 175
            TrackBar31.Top = topValue + 175
            NumericUpDown31.Top = topValue + 175
            Label52.Top = topValue + 210
            TrackBar30.Top = topValue + 210
            NumericUpDown30.Top = topValue + 210
            Label51.Top = topValue + 245
            ComboBox16.Top = topValue + 245
            Label49.Top = topValue + 280
            TrackBar29.Top = topValue + 280
            NumericUpDown29.Top = topValue + 280
            Label50.Top = topValue + 280
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrB_GrpBx1_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the 27 controls of the B variant of group 2, the same set that
    ''' SetAllCompPhsOvCurrB_GrpBx2_Height moves.
    ''' </summary>
    Private Sub AllCompPhsOvCurrB_GrpBx2_UnVisible()
        Try
            Label41.Visible = False
            ComboBox12.Visible = False
            Label43.Visible = False
            TrackBar26.Visible = False
            NumericUpDown26.Visible = False
            Label39.Visible = False
            TrackBar25.Visible = False
            NumericUpDown25.Visible = False
            Label40.Visible = False
            Label38.Visible = False
            TrackBar24.Visible = False
            NumericUpDown24.Visible = False
            Label37.Visible = False
            TrackBar23.Visible = False
            NumericUpDown23.Visible = False
            Label36.Visible = False
            TrackBar22.Visible = False
            NumericUpDown22.Visible = False
            Label35.Visible = False
            TrackBar21.Visible = False
            NumericUpDown21.Visible = False
            Label34.Visible = False
            ComboBox11.Visible = False
            Label32.Visible = False
            TrackBar20.Visible = False
            NumericUpDown20.Visible = False
            Label33.Visible = False
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrB_GrpBx2_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same nine offsets as the other large groups. Label40 shares the third row and Label33 the
    ''' last row with their slider and spinner.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrB_GrpBx2_Height(ByVal topValue As Integer)
        Try
            Label41.Top = topValue
            ComboBox12.Top = topValue
            Label43.Top = topValue + 35
            TrackBar26.Top = topValue + 35
            NumericUpDown26.Top = topValue + 35
            Label39.Top = topValue + 70
            TrackBar25.Top = topValue + 70
            NumericUpDown25.Top = topValue + 70
            Label40.Top = topValue + 70
            Label38.Top = topValue + 105
            TrackBar24.Top = topValue + 105
            NumericUpDown24.Top = topValue + 105
            Label37.Top = topValue + 140
            TrackBar23.Top = topValue + 140
            NumericUpDown23.Top = topValue + 140
            Label36.Top = topValue + 175
            TrackBar22.Top = topValue + 175
            NumericUpDown22.Top = topValue + 175
            Label35.Top = topValue + 210
            TrackBar21.Top = topValue + 210
            NumericUpDown21.Top = topValue + 210
            Label34.Top = topValue + 245
            ComboBox11.Top = topValue + 245
            Label32.Top = topValue + 280
            TrackBar20.Top = topValue + 280
            NumericUpDown20.Top = topValue + 280
            Label33.Top = topValue + 280
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrB_GrpBx2_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Hides the nine controls of the B variant of group 3. No matching group 4 B helper appears
    ''' alongside it.
    ''' </summary>
    Private Sub AllCompPhsOvCurrB_GrpBx3_UnVisible()
        Try
            Label46.Visible = False
            ComboBox14.Visible = False
            Label48.Visible = False
            TrackBar28.Visible = False
            NumericUpDown28.Visible = False
            Label44.Visible = False
            TrackBar27.Visible = False
            NumericUpDown27.Visible = False
            Label45.Visible = False
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/AllCompPhsOvCurrB_GrpBx3_UnVisible()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stacks the three B group 3 rows at topValue, +35 and +70. Only Top changes, so the group box
    ''' height must be set separately, for example through SetGrpBxLength.
    ''' </summary>
    Private Sub SetAllCompPhsOvCurrB_GrpBx3_Height(ByVal topValue As Integer)
        Try
            Label46.Top = topValue
            ComboBox14.Top = topValue
            Label48.Top = topValue + 35
            TrackBar28.Top = topValue + 35
            NumericUpDown28.Top = topValue + 35
            Label44.Top = topValue + 70
            TrackBar27.Top = topValue + 70
            NumericUpDown27.Top = topValue + 70
            Label45.Top = topValue + 70
        Catch ex As Exception
            If MBVariable.FlagMsgBox_Exception = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetAllCompPhsOvCurrB_GrpBx3_Height()" & (vbCrLf) & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region


End Class
End Namespace
