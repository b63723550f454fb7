' Shows, hides and stacks the setting controls in seven group boxes of the main form according to
' a selected function index, and builds a matrix table by creating its columns and then its rows.
' Each group box has three methods that work together. A Chng method picks the layout. An
' Unvisible method hides every control the Chng method can show. A Height method puts every row
' back at its base position from a given top, 35 pixels apart. For every index it handles, the
' Chng method calls Unvisible and then Height(65) before making anything visible, then shows the
' chosen rows, moves later rows up to close gaps, and passes a new length to SetGrpBxLength. The
' layout methods catch their own errors and show them only when DebugMode is on.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
	Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "2.1 Voltage protection UNKNOWN"
	''' <summary>
	''' Lays out GroupBox69 for slctFncIdx. Index 0 leaves every row hidden and requests length 80.
	''' Indexes 1 and 2 both show the first row and the three combo box rows and request 260. They
	''' differ only in the second row: the TrackBar245 row for 1, the TrackBar244 row for 2. A
	''' negative index, or any index above 2, changes nothing, so the previous layout stays on
	''' screen.
	''' </summary>
	Private Sub ChngEnableCompVoltProtecC_GrpBx1(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						' Hiding everything and then restoring the base tops clears any earlier
						' layout, so switching from index 2 to index 1 does not leave the
						' TrackBar244 row showing or combo rows at moved positions.
						AllCompVoltProtecC_GrpBx1_Unvisible()
						SetAllCompVoltProtecC_GrpBx1_Height(65)
						' Only the disabled case shrinks the box to 80, and no row is shown.
						SetGrpBxLength(GroupBox69, 80)
					Case 1
						AllCompVoltProtecC_GrpBx1_Unvisible()
						SetAllCompVoltProtecC_GrpBx1_Height(65)
						' i counts visible row slots. Slot i sits at i * 35 + 65, which matches
						' the 35-pixel pitch and the base of 65 used by
						' SetAllCompVoltProtecC_GrpBx1_Height.
						i = 0

						Label510.Visible = True
						TrackBar243.Visible = True
						NumericUpDown243.Visible = True
						Label508.Visible = True

						i = i + 1

						' Slot 1 needs no move, because the reset already put the TrackBar245 row
						' at 65 + 35 = 100.
						Label513.Visible = True
						TrackBar245.Visible = True
						NumericUpDown245.Visible = True
						Label509.Visible = True

						i = i + 1

						' The combo rows move up one pitch to close the gap left by the hidden
						' TrackBar244 row, so Label511 goes from its reset top 65 + 105 = 170 to 2
						' * 35 + 65 = 135.
						Label511.Visible = True
						Label511.Top = i * 35 + 65
						ComboBox147.Visible = True
						ComboBox147.Top = i * 35 + 65

						i = i + 1

						' Slot 3 gives 3 * 35 + 65 = 170, one row above its reset top of 205.
						Label507.Visible = True
						Label507.Top = i * 35 + 65
						ComboBox146.Visible = True
						ComboBox146.Top = i * 35 + 65

						i = i + 1

						' Slot 4 gives 4 * 35 + 65 = 205 instead of the reset top of 240.
						Label506.Visible = True
						Label506.Top = i * 35 + 65
						ComboBox145.Visible = True
						ComboBox145.Top = i * 35 + 65

						' Indexes 1 and 2 both show five rows, so both request the same length of
						' 260.
						SetGrpBxLength(GroupBox69, 260)

					Case 2
						AllCompVoltProtecC_GrpBx1_Unvisible()
						SetAllCompVoltProtecC_GrpBx1_Height(65)
						i = 0

						Label510.Visible = True
						TrackBar243.Visible = True
						NumericUpDown243.Visible = True
						Label508.Visible = True

						i = i + 1

						' The TrackBar244 row is lifted from its reset top 65 + 70 = 135 into slot
						' 1 at 100, taking the place of the hidden TrackBar245 row. This row has
						' only three controls, so no fourth label is shown beside it.
						Label512.Visible = True
						Label512.Top = i * 35 + 65
						TrackBar244.Visible = True
						TrackBar244.Top = i * 35 + 65
						NumericUpDown244.Visible = True
						NumericUpDown244.Top = i * 35 + 65

						i = i + 1

						' From here the combo rows land in the same slots 2, 3 and 4 (135, 170,
						' 205) as under index 1.
						Label511.Visible = True
						Label511.Top = i * 35 + 65
						ComboBox147.Visible = True
						ComboBox147.Top = i * 35 + 65

						i = i + 1

						Label507.Visible = True
						Label507.Top = i * 35 + 65
						ComboBox146.Visible = True
						ComboBox146.Top = i * 35 + 65

						i = i + 1

						Label506.Visible = True
						Label506.Top = i * 35 + 65
						ComboBox145.Visible = True
						ComboBox145.Top = i * 35 + 65

						SetGrpBxLength(GroupBox69, 260)

				End Select
			End If
		Catch ex As Exception
			' Outside DebugMode the exception is swallowed, and the group box may be left with
			' only some controls shown or moved.
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecC_GrpBx1()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Hides all six rows that any index of ChngEnableCompVoltProtecC_GrpBx1 can show, including
	''' the TrackBar244 row used only by index 2, so the next layout starts with nothing visible.
	''' </summary>
	Private Sub AllCompVoltProtecC_GrpBx1_Unvisible()
		Try
			Label510.Visible = False
			TrackBar243.Visible = False
			NumericUpDown243.Visible = False
			Label508.Visible = False

			Label513.Visible = False
			TrackBar245.Visible = False
			NumericUpDown245.Visible = False
			Label509.Visible = False

			Label512.Visible = False
			TrackBar244.Visible = False
			NumericUpDown244.Visible = False

			Label511.Visible = False
			ComboBox147.Visible = False

			Label507.Visible = False
			ComboBox146.Visible = False

			Label506.Visible = False
			ComboBox145.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecC_GrpBx1_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Restores the default stacking of GroupBox69's six rows: row n sits at topValue + n * 35.
	''' With 65 the tops are 65, 100, 135, 170, 205 and 240. It changes positions only, not
	''' visibility.
	''' </summary>
	Private Sub SetAllCompVoltProtecC_GrpBx1_Height(ByVal topValue As Integer)
		Try
			Label510.Top = topValue
			TrackBar243.Top = topValue
			NumericUpDown243.Top = topValue
			Label508.Top = topValue

			Label513.Top = topValue + 35
			TrackBar245.Top = topValue + 35
			NumericUpDown245.Top = topValue + 35
			Label509.Top = topValue + 35

			Label512.Top = topValue + 70
			TrackBar244.Top = topValue + 70
			NumericUpDown244.Top = topValue + 70

			Label511.Top = topValue + 105
			ComboBox147.Top = topValue + 105

			Label507.Top = topValue + 140
			ComboBox146.Top = topValue + 140

			Label506.Top = topValue + 175
			ComboBox145.Top = topValue + 175

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecC_GrpBx1_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Lays out GroupBox68. Index 0 hides all rows and requests 80. Index 1 shows the two track bar
	''' rows and the ComboBox143 row and requests 260. Only indexes 0 and 1 are handled, so 2 or
	''' higher leaves the box as it was.
	''' </summary>
	Private Sub ChngEnableCompVoltProtecC_GrpBx2(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompVoltProtecC_GrpBx2_Unvisible()
						SetAllCompVoltProtecC_GrpBx2_Height(65)
						SetGrpBxLength(GroupBox68, 80)
					Case 1
						AllCompVoltProtecC_GrpBx2_Unvisible()
						SetAllCompVoltProtecC_GrpBx2_Height(65)
						i = 0

						Label501.Visible = True
						TrackBar241.Visible = True
						NumericUpDown241.Visible = True
						Label504.Visible = True

						i = i + 1

						Label503.Visible = True
						TrackBar242.Visible = True
						NumericUpDown242.Visible = True
						Label500.Visible = True

						i = i + 1

						' No move is needed here. The reset already placed this row at 65 + 70 =
						' 135, which equals slot 2 (2 * 35 + 65), so i is counted but never used
						' for a position in this method.
						Label502.Visible = True
						ComboBox143.Visible = True
						SetGrpBxLength(GroupBox68, 260)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecC_GrpBx2()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Hides the three rows of GroupBox68, covering every control that index 1 can show.
	''' </summary>
	Private Sub AllCompVoltProtecC_GrpBx2_Unvisible()
		Try
			Label501.Visible = False
			TrackBar241.Visible = False
			NumericUpDown241.Visible = False
			Label504.Visible = False

			Label503.Visible = False
			TrackBar242.Visible = False
			NumericUpDown242.Visible = False
			Label500.Visible = False

			Label502.Visible = False
			ComboBox143.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecC_GrpBx2_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Puts the three rows at topValue, +35 and +70, which is 65, 100 and 135 with the value the
	''' caller passes.
	''' </summary>
	Private Sub SetAllCompVoltProtecC_GrpBx2_Height(ByVal topValue As Integer)
		Try
			Label501.Top = topValue
			TrackBar241.Top = topValue
			NumericUpDown241.Top = topValue
			Label504.Top = topValue

			Label503.Top = topValue + 35
			TrackBar242.Top = topValue + 35
			NumericUpDown242.Top = topValue + 35
			Label500.Top = topValue + 35

			Label502.Top = topValue + 70
			ComboBox143.Top = topValue + 70

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecC_GrpBx2_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Lays out GroupBox67 with the same scheme as ChngEnableCompVoltProtecC_GrpBx1, using four
	''' rows per enabled layout. Index 1 puts the TrackBar240 row in slot 1 and index 2 the
	''' TrackBar239 row. Both are followed by the ComboBox140 and ComboBox139 rows and request 260.
	''' Index 0 hides all rows and requests 80.
	''' </summary>
	Private Sub ChngEnableCompVoltProtecC_GrpBx3(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompVoltProtecC_GrpBx3_Unvisible()
						SetAllCompVoltProtecC_GrpBx3_Height(65)

						SetGrpBxLength(GroupBox67, 80)
					Case 1
						AllCompVoltProtecC_GrpBx3_Unvisible()
						SetAllCompVoltProtecC_GrpBx3_Height(65)
						i = 0

						Label495.Visible = True
						TrackBar238.Visible = True
						NumericUpDown238.Visible = True
						Label491.Visible = True

						i = i + 1

						Label498.Visible = True
						TrackBar240.Visible = True
						NumericUpDown240.Visible = True
						Label492.Visible = True

						i = i + 1

						' The combo rows must be moved here. The reset left ComboBox140 at 65 +
						' 140 = 205, and 2 * 35 + 65 = 135 brings it directly under the second
						' visible row.
						Label494.Visible = True
						Label494.Top = i * 35 + 65
						ComboBox140.Visible = True
						ComboBox140.Top = i * 35 + 65

						i = i + 1

						' Slot 3 gives 170, moved up from the reset top 65 + 175 = 240.
						Label493.Visible = True
						Label493.Top = i * 35 + 65
						ComboBox139.Visible = True
						ComboBox139.Top = i * 35 + 65

						SetGrpBxLength(GroupBox67, 260)

					Case 2
						AllCompVoltProtecC_GrpBx3_Unvisible()
						SetAllCompVoltProtecC_GrpBx3_Height(65)
						i = 0

						Label495.Visible = True
						TrackBar238.Visible = True
						NumericUpDown238.Visible = True
						Label491.Visible = True

						i = i + 1

						' The TrackBar239 row moves from its reset top of 135 to slot 1 at 100,
						' replacing the hidden TrackBar240 row.
						Label497.Visible = True
						Label497.Top = i * 35 + 65
						TrackBar239.Visible = True
						TrackBar239.Top = i * 35 + 65
						NumericUpDown239.Visible = True
						NumericUpDown239.Top = i * 35 + 65

						i = i + 1

						Label494.Visible = True
						Label494.Top = i * 35 + 65
						ComboBox140.Visible = True
						ComboBox140.Top = i * 35 + 65

						i = i + 1

						Label493.Visible = True
						Label493.Top = i * 35 + 65
						ComboBox139.Visible = True
						ComboBox139.Top = i * 35 + 65

						SetGrpBxLength(GroupBox67, 260)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecC_GrpBx3()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Hides all five rows of GroupBox67, including both alternative second rows, so indexes 1 and
	''' 2 never show each other's row.
	''' </summary>
	Private Sub AllCompVoltProtecC_GrpBx3_Unvisible()
		Try
			Label495.Visible = False
			TrackBar238.Visible = False
			NumericUpDown238.Visible = False
			Label491.Visible = False

			Label498.Visible = False
			TrackBar240.Visible = False
			NumericUpDown240.Visible = False
			Label492.Visible = False

			Label497.Visible = False
			TrackBar239.Visible = False
			NumericUpDown239.Visible = False

			Label494.Visible = False
			ComboBox140.Visible = False

			Label493.Visible = False
			ComboBox139.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecC_GrpBx3_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Resets GroupBox67's tops. The three track bar rows go to topValue, +35 and +70, and the
	''' combo rows to +140 and +175, so no row sits at +105. With 65 this gives 65, 100, 135, 205
	''' and 240. ChngEnableCompVoltProtecC_GrpBx3 moves the combo rows to 135 and 170 whenever it
	''' shows them.
	''' </summary>
	Private Sub SetAllCompVoltProtecC_GrpBx3_Height(ByVal topValue As Integer)
		Try
			Label495.Top = topValue
			TrackBar238.Top = topValue
			NumericUpDown238.Top = topValue
			Label491.Top = topValue

			Label498.Top = topValue + 35
			TrackBar240.Top = topValue + 35
			NumericUpDown240.Top = topValue + 35
			Label492.Top = topValue + 35

			Label497.Top = topValue + 70
			TrackBar239.Top = topValue + 70
			NumericUpDown239.Top = topValue + 70

			Label494.Top = topValue + 140
			ComboBox140.Top = topValue + 140

			Label493.Top = topValue + 175
			ComboBox139.Top = topValue + 175

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecC_GrpBx3_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Lays out GroupBox66 with two track bar rows. Index 0 hides both and requests 80, and index 1
	''' shows both and requests 260. The rows keep the tops 65 and 100 set by the reset, so i plays
	''' no part in positioning.
	''' </summary>
	Private Sub ChngEnableCompVoltProtecC_GrpBx4(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompVoltProtecC_GrpBx4_Unvisible()
						SetAllCompVoltProtecC_GrpBx4_Height(65)
						SetGrpBxLength(GroupBox66, 80)
					Case 1
						AllCompVoltProtecC_GrpBx4_Unvisible()
						SetAllCompVoltProtecC_GrpBx4_Height(65)
						i = 0

						Label486.Visible = True
						TrackBar236.Visible = True
						NumericUpDown236.Visible = True
						Label489.Visible = True

						i = i + 1

						Label488.Visible = True
						TrackBar237.Visible = True
						NumericUpDown237.Visible = True
						Label485.Visible = True

						SetGrpBxLength(GroupBox66, 260)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompVoltProtecC_GrpBx4()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	Private Sub AllCompVoltProtecC_GrpBx4_Unvisible()
		Try
			Label486.Visible = False
			TrackBar236.Visible = False
			NumericUpDown236.Visible = False
			Label489.Visible = False

			Label488.Visible = False
			TrackBar237.Visible = False
			NumericUpDown237.Visible = False
			Label485.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtecC_GrpBx4_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Two rows at topValue and topValue + 35, which is 65 and 100 with the value the caller
	''' passes.
	''' </summary>
	Private Sub SetAllCompVoltProtecC_GrpBx4_Height(ByVal topValue As Integer)
		Try
			Label486.Top = topValue
			TrackBar236.Top = topValue
			NumericUpDown236.Top = topValue
			Label489.Top = topValue

			Label488.Top = topValue + 35
			TrackBar237.Top = topValue + 35
			NumericUpDown237.Top = topValue + 35
			Label485.Top = topValue + 35

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtecC_GrpBx4_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Applies the same two-row scheme to GroupBox70 through the AllCompNegSeqVoltage_GrpBx1
	''' helpers. The enabled length is 200 rather than 260, and indexes other than 0 and 1 change
	''' nothing.
	''' </summary>
	Private Sub ChngEnableCompNegativeSeqOverVoltage_GrpBx1(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompNegSeqVoltage_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltage_GrpBx1_Height(65)
						SetGrpBxLength(GroupBox70, 80)
					Case 1
						AllCompNegSeqVoltage_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltage_GrpBx1_Height(65)
						i = 0

						Label447.Visible = True
						TrackBar246.Visible = True
						NumericUpDown246.Visible = True
						Label466.Visible = True

						i = i + 1

						Label457.Visible = True
						TrackBar247.Visible = True
						NumericUpDown247.Visible = True
						Label441.Visible = True

						SetGrpBxLength(GroupBox70, 200)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegativeSeqOverVoltage_GrpBx1()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	Private Sub AllCompNegSeqVoltage_GrpBx1_Unvisible()
		Try
			Label447.Visible = False
			TrackBar246.Visible = False
			NumericUpDown246.Visible = False
			Label466.Visible = False

			Label457.Visible = False
			TrackBar247.Visible = False
			NumericUpDown247.Visible = False
			Label441.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqVoltage_GrpBx1_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Stacks the two rows at topValue and topValue + 35. The rows shown by index 1 rely on these
	''' tops, because the Chng method does not move them.
	''' </summary>
	Private Sub SetAllCompNegSeqVoltage_GrpBx1_Height(ByVal topValue As Integer)
		Try
			Label447.Top = topValue
			TrackBar246.Top = topValue
			NumericUpDown246.Top = topValue
			Label466.Top = topValue

			Label457.Top = topValue + 35
			TrackBar247.Top = topValue + 35
			NumericUpDown247.Top = topValue + 35
			Label441.Top = topValue + 35

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqVoltage_GrpBx1_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Applies the same two-row scheme to GroupBox71 through the AllCompNegSeqVoltageB_GrpBx1
	''' helpers. Index 0 requests 80, index 1 requests 200, and other indexes leave the box
	''' unchanged.
	''' </summary>
	Private Sub ChngEnableCompNegativeSeqOverVoltageB_GrpBx1(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompNegSeqVoltageB_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltageB_GrpBx1_Height(65)
						SetGrpBxLength(GroupBox71, 80)
					Case 1
						AllCompNegSeqVoltageB_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltageB_GrpBx1_Height(65)
						i = 0

						Label515.Visible = True
						TrackBar248.Visible = True
						NumericUpDown248.Visible = True
						Label517.Visible = True

						i = i + 1

						Label516.Visible = True
						TrackBar249.Visible = True
						NumericUpDown249.Visible = True
						Label496.Visible = True

						SetGrpBxLength(GroupBox71, 200)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegativeSeqOverVoltageB_GrpBx1()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	Private Sub AllCompNegSeqVoltageB_GrpBx1_Unvisible()
		Try
			Label515.Visible = False
			TrackBar248.Visible = False
			NumericUpDown248.Visible = False
			Label517.Visible = False

			Label516.Visible = False
			TrackBar249.Visible = False
			NumericUpDown249.Visible = False
			Label496.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqVoltageB_GrpBx1_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Base tops for GroupBox71's two rows: 65 and 100 when called with 65.
	''' </summary>
	Private Sub SetAllCompNegSeqVoltageB_GrpBx1_Height(ByVal topValue As Integer)
		Try
			Label515.Top = topValue
			TrackBar248.Top = topValue
			NumericUpDown248.Top = topValue
			Label517.Top = topValue

			Label516.Top = topValue + 35
			TrackBar249.Top = topValue + 35
			NumericUpDown249.Top = topValue + 35
			Label496.Top = topValue + 35

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqVoltageB_GrpBx1_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Applies the same two-row scheme to GroupBox72 through the AllCompNegSeqVoltageC_GrpBx1
	''' helpers. Index 0 requests 80, index 1 requests 200, and other indexes leave the box
	''' unchanged.
	''' </summary>
	Private Sub ChngEnableCompNegativeSeqOverVoltageC_GrpBx1(ByVal slctFncIdx As Integer)
		Try
			Dim i As Integer
			Dim topValue As Integer
			Dim heightValue As Integer
			If slctFncIdx > -1 Then
				Select Case slctFncIdx
					Case 0
						AllCompNegSeqVoltageC_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltageC_GrpBx1_Height(65)
						SetGrpBxLength(GroupBox72, 80)
					Case 1
						AllCompNegSeqVoltageC_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltageC_GrpBx1_Height(65)
						i = 0

						Label520.Visible = True
						TrackBar250.Visible = True
						NumericUpDown250.Visible = True
						Label522.Visible = True

						i = i + 1

						Label521.Visible = True
						TrackBar251.Visible = True
						NumericUpDown251.Visible = True
						Label519.Visible = True

						SetGrpBxLength(GroupBox72, 200)

				End Select
			End If
		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegativeSeqOverVoltageC_GrpBx1()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	Private Sub AllCompNegSeqVoltageC_GrpBx1_Unvisible()
		Try
			Label520.Visible = False
			TrackBar250.Visible = False
			NumericUpDown250.Visible = False
			Label522.Visible = False

			Label521.Visible = False
			TrackBar251.Visible = False
			NumericUpDown251.Visible = False
			Label519.Visible = False

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqVoltageC_GrpBx1_Unvisible()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub
	''' <summary>
	''' Base tops for GroupBox72's two rows: 65 and 100 when called with 65.
	''' </summary>
	Private Sub SetAllCompNegSeqVoltageC_GrpBx1_Height(ByVal topValue As Integer)
		Try
			Label520.Top = topValue
			TrackBar250.Top = topValue
			NumericUpDown250.Top = topValue
			Label522.Top = topValue

			Label521.Top = topValue + 35
			TrackBar251.Top = topValue + 35
			NumericUpDown251.Top = topValue + 35
			Label519.Top = topValue + 35

		Catch ex As Exception
			If DebugMode Then MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqVoltageC_GrpBx1_Height()" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Builds the matrix table by calling the column step and then the row step, in that order.
	''' Unlike the layout methods above, a failure here is shown in a message box whether or not
	''' DebugMode is on.
	''' </summary>
	Private Sub createMatrixTableColumnsAndRows()
		Try
			createMatrixTableColumns()
			createMatrixTableRows()

		Catch ex As Exception
			MessageBox.Show("frmGlobalMain_OG0201/createMatrixTableColumnsAndRows" & ControlChars.NewLine & ex.Message, _
										MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

#End Region

#End Region

End Class
End Namespace
