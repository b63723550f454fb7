' Shows, hides and repositions the setting controls inside several protection group boxes
' according to an enable selection index, and builds and reads the input/output matrix grid from
' the device. Each layout method first hides every control in its box and resets their Top values.
' It then reveals the subset for the chosen index and resizes the box through SetGrpBxLength. For
' the matrix, BtnReadMatrix_Click clears the grid and runs ReadFromDeviceMatrix and
' ReadFromDeviceLatchMatrix in that order. Each read unlocks the device, reads holding registers
' into MBVariable.MBRdRegBuf, and packs word pairs into a 32-bit buffer. The shared matrixRdFailed
' flag decides which grid fills run and which status is shown.
Option Strict Off
Imports System.IO.Ports
Imports System.Math
Imports System.Convert
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Devices
Imports System.Threading

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set to False only by BtnReadMatrix_Click before the reads, and set to True by either read on
	''' unlock failure, read failure or exception. It is not reset between the two reads, so a
	''' failed first read also skips the latch fill even if the second read succeeds.
	''' </summary>
	Private matrixRdFailed As Boolean

	''' <summary>
	''' Index 0 hides everything and collapses the box to 80. Index 1 shows the 221 and 223 rows,
	''' and index 2 shows the 221 and 222 rows; both also show the two combo rows and set the length
	''' to 260. Negative indexes and indexes above 2 leave the layout as it was.
	''' </summary>
	Private Sub ChngEnableCompVoltProtec_GrpBx3(ByVal slctFncIdx As Integer)
		Dim contrlIdx As Integer
		Try
			If (slctFncIdx > -1) Then
				Select Case slctFncIdx
					Case 0
						AllCompVoltProtec_GrpBx3_Unvisible()
						SetAllCompVoltProtec_GrpBx3_Height(65)
						SetGrpBxLength(GroupBox60, 80)
					Case 1
						AllCompVoltProtec_GrpBx3_Unvisible()
						SetAllCompVoltProtec_GrpBx3_Height(65)

						' Rows sit 35 apart starting at Top 65, and contrlIdx counts the visible
						' row slot so the combo rows close up under whichever rows are shown.
						contrlIdx = 0


						Label440.Visible = True
						TrackBar221.Visible = True
						NumericUpDown221.Visible = True

						Label438.Visible = True

						contrlIdx = contrlIdx + 1
						Label443.Visible = True
						TrackBar223.Visible = True
						NumericUpDown223.Visible = True

						Label439.Visible = True

						contrlIdx = contrlIdx + 1
						Label454.Visible = True
						' With contrlIdx = 2 this gives 2 * 35 + 65 = 135, replacing the 205 (65 +
						' 140) set by the height reset, so no gap is left for the hidden rows.
						Label454.Top = (contrlIdx * 35) + 65
						ComboBox124.Visible = True
						ComboBox124.Top = (contrlIdx * 35) + 65

						contrlIdx = contrlIdx + 1
						Label453.Visible = True
						' Slot 3 gives 3 * 35 + 65 = 170 instead of the reset value 240.
						Label453.Top = (contrlIdx * 35) + 65
						ComboBox123.Visible = True
						ComboBox123.Top = (contrlIdx * 35) + 65

						SetGrpBxLength(GroupBox60, 260)
					Case 2
						AllCompVoltProtec_GrpBx3_Unvisible()
						SetAllCompVoltProtec_GrpBx3_Height(65)

						contrlIdx = 0

						Label440.Visible = True
						TrackBar221.Visible = True
						NumericUpDown221.Visible = True

						Label438.Visible = True


						contrlIdx = contrlIdx + 1
						Label442.Visible = True
						' Moves the 222 row up from its reset Top of 135 to 100 (slot 1), the
						' position the hidden 223 row would take.
						Label442.Top = (contrlIdx * 35) + 65
						TrackBar222.Visible = True
						TrackBar222.Top = (contrlIdx * 35) + 65
						NumericUpDown222.Visible = True
						NumericUpDown222.Top = (contrlIdx * 35) + 65

						contrlIdx = contrlIdx + 1
						Label454.Visible = True
						Label454.Top = (contrlIdx * 35) + 65
						ComboBox124.Visible = True
						ComboBox124.Top = (contrlIdx * 35) + 65

						contrlIdx = contrlIdx + 1
						Label453.Visible = True
						Label453.Top = (contrlIdx * 35) + 65
						ComboBox123.Visible = True
						ComboBox123.Top = (contrlIdx * 35) + 65

						SetGrpBxLength(GroupBox60, 260)
				End Select
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx3()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Hides every control that any ChngEnableCompVoltProtec_GrpBx3 case can reveal, so switching
	''' between selections always starts from an empty box.
	''' </summary>
	Private Sub AllCompVoltProtec_GrpBx3_Unvisible()
		Try
			Label440.Visible = False
			TrackBar221.Visible = False
			NumericUpDown221.Visible = False

			Label438.Visible = False

			Label443.Visible = False
			TrackBar223.Visible = False
			NumericUpDown223.Visible = False

			Label439.Visible = False

			Label442.Visible = False

			TrackBar222.Visible = False
			NumericUpDown222.Visible = False

			Label454.Visible = False

			ComboBox124.Visible = False

			Label453.Visible = False

			ComboBox123.Visible = False
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx3_Unvisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Reset positions relative to topValue are +0, +35 and +70 for the three slider rows and +140
	''' and +175 for the combo rows; +105 is left unused. With the 65 the callers pass, this gives
	''' 65, 100, 135, 205 and 240.
	''' </summary>
	Private Sub SetAllCompVoltProtec_GrpBx3_Height(ByVal topValue As Integer)
		Try
			Label440.Top = topValue
			TrackBar221.Top = topValue
			NumericUpDown221.Top = topValue

			Label438.Top = topValue

			Label443.Top = topValue + 35
			TrackBar223.Top = topValue + 35
			NumericUpDown223.Top = topValue + 35

			Label439.Top = topValue + 35

			Label442.Top = topValue + 70

			TrackBar222.Top = topValue + 70
			NumericUpDown222.Top = topValue + 70

			Label454.Top = topValue + 140

			ComboBox124.Top = topValue + 140

			Label453.Top = topValue + 175

			ComboBox123.Top = topValue + 175
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx3_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Index 1 shows both slider rows at their reset positions of 65 and 100 and sets the length to
	''' 260. Index 0 hides them and collapses the box to 80. Other indexes change nothing.
	''' </summary>
	Private Sub ChngEnableCompVoltProtec_GrpBx4(ByVal slctFncIdx As Integer)
		Dim contrlIdx As Integer
		Try
			If (slctFncIdx > -1) Then
				Select Case slctFncIdx
					Case 0
						AllCompVoltProtec_GrpBx4_Unvisible()
						SetAllCompVoltProtec_GrpBx4_Height(65)
						SetGrpBxLength(GroupBox61, 80)
					Case 1
						AllCompVoltProtec_GrpBx4_Unvisible()
						SetAllCompVoltProtec_GrpBx4_Height(65)

						contrlIdx = 0

						Label446.Visible = True
						TrackBar224.Visible = True
						NumericUpDown224.Visible = True

						Label449.Visible = True


						contrlIdx = contrlIdx + 1
						Label448.Visible = True
						TrackBar225.Visible = True
						NumericUpDown225.Visible = True

						Label445.Visible = True


						SetGrpBxLength(GroupBox61, 260)
				End Select
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompUnderFeq_GrpBx4()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Hides both slider rows of GroupBox61 so each selection change starts from nothing visible.
	''' </summary>
	Private Sub AllCompVoltProtec_GrpBx4_Unvisible()
		Try
			Label446.Visible = False
			TrackBar224.Visible = False
			NumericUpDown224.Visible = False

			Label449.Visible = False

			Label448.Visible = False
			TrackBar225.Visible = False
			NumericUpDown225.Visible = False

			Label445.Visible = False
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/AllCompVoltProtec_GrpBx4_Unvisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Places the two rows 35 apart; with 65 they land at 65 and 100.
	''' </summary>
	Private Sub SetAllCompVoltProtec_GrpBx4_Height(ByVal topValue As Integer)
		Try
			Label446.Top = topValue
			TrackBar224.Top = topValue
			NumericUpDown224.Top = topValue

			Label449.Top = topValue

			Label448.Top = topValue + 35
			TrackBar225.Top = topValue + 35
			NumericUpDown225.Top = topValue + 35

			Label445.Top = topValue + 35
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/SetAllCompVoltProtec_GrpBx4_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Follows the same hide, reset and reveal pattern as the voltage boxes. Index 1 shows the 246
	''' and 247 rows and sets the box to 200, and index 0 collapses it to 80.
	''' </summary>
	Private Sub ChngEnableCompNegativeSeqOverVoltage_GrpBx1(ByVal slctFncIdx As Integer)
		Dim contrlIdx As Integer
		Try
			If (slctFncIdx > -1) Then
				Select Case slctFncIdx
					Case 0
						AllCompNegSeqVoltage_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltage_GrpBx1_Height(65)
						SetGrpBxLength(GroupBox70, 80)
					Case 1
						AllCompNegSeqVoltage_GrpBx1_Unvisible()
						SetAllCompNegSeqVoltage_GrpBx1_Height(65)
						contrlIdx = 0


						Label447.Visible = True
						TrackBar246.Visible = True
						NumericUpDown246.Visible = True

						Label466.Visible = True

						contrlIdx = contrlIdx + 1
						Label457.Visible = True
						TrackBar247.Visible = True
						NumericUpDown247.Visible = True

						Label441.Visible = True

						SetGrpBxLength(GroupBox70, 200)
				End Select
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ChngEnableCompNegativeSeqOverVoltage_GrpBx1()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Hides both negative-sequence rows so the selected case decides what is visible.
	''' </summary>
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
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/AllCompNegSeqVoltage_GrpBx1_Unvisible()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Places the 246 row at topValue and the 247 row 35 below it.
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
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/SetAllCompNegSeqVoltage_GrpBx1_Height()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Changes only the box length, 60 for index 0 and 220 for index 1. The visibility of the
	''' controls inside is not touched.
	''' </summary>
	Private Sub ChngEnableIEF_GrpBx1(ByVal slctFncIdx As Integer)
		Try
			If (slctFncIdx > -1) Then
				Select Case slctFncIdx
					Case 0
						SetGrpBxLength(GroupBox5, 60)
					Case 1
						SetGrpBxLength(GroupBox5, 220)
				End Select
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ChngEnableIEF_GrpBx1()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Same sizing rule as ChngEnableIEF_GrpBx1, applied to GroupBox6.
	''' </summary>
	Private Sub ChngEnableIEF_GrpBx2(ByVal slctFncIdx As Integer)
		Try
			If (slctFncIdx > -1) Then
				Select Case slctFncIdx
					Case 0
						SetGrpBxLength(GroupBox6, 60)
					Case 1
						SetGrpBxLength(GroupBox6, 220)
				End Select
			End If
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ChngEnableIEF_GrpBx2()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Columns must exist before rows, because a DataGridView refuses Rows.Add while it has no
	''' columns.
	''' </summary>
	Private Sub createMatrixTableColumnsAndRows()
		createMatrixTableColumns()
		createMatrixTableRows()
	End Sub

	''' <summary>
	''' Builds three column bands from arrMatrixOutputs, using the same string for name, header and
	''' data property. Indexes 0–20 are limited by outputCount, 21–30 are limited by ledCount, and
	''' 31–39 are always added. For example, outputCount = 8 and ledCount = 4 give 8 + 4 + 9 = 21
	''' columns. Columns are appended without clearing existing ones.
	''' </summary>
	Private Sub createMatrixTableColumns()
		Dim indxCntr As Byte = 0
		Dim dgtextColumn As DataGridViewTextBoxColumn

		Dim led_OutputsCntr As Byte

		Dim dgLedTextColumns As DataGridViewTextBoxColumn

		Dim relay_OutputsCntr As Byte
		Dim dgReleTextColumns As DataGridViewTextBoxColumn

		For indxCntr = 0 To 20
			If MBVariable.outputCount > indxCntr Then
				dgtextColumn = New DataGridViewTextBoxColumn()

				dgtextColumn.DataPropertyName = arrMatrixOutputs(indxCntr)
				dgtextColumn.HeaderText = arrMatrixOutputs(indxCntr)
				dgtextColumn.Name = arrMatrixOutputs(indxCntr)

				DataGrid_Matix.Columns.Add(dgtextColumn)
			End If
		Next

		For led_OutputsCntr = 21 To 30
			' Subtracting 21 turns the array index into the LED ordinal 0–9 compared against
			' ledCount.
			If MBVariable.ledCount > led_OutputsCntr - 21 Then

				dgLedTextColumns = New DataGridViewTextBoxColumn()

				dgLedTextColumns.DataPropertyName = arrMatrixOutputs(led_OutputsCntr)
				dgLedTextColumns.HeaderText = arrMatrixOutputs(led_OutputsCntr)
				dgLedTextColumns.Name = arrMatrixOutputs(led_OutputsCntr)

				DataGrid_Matix.Columns.Add(dgLedTextColumns)
			End If
		Next

		For relay_OutputsCntr = 31 To 39
			dgReleTextColumns = New DataGridViewTextBoxColumn()

			dgReleTextColumns.DataPropertyName = arrMatrixOutputs(relay_OutputsCntr)
			dgReleTextColumns.HeaderText = arrMatrixOutputs(relay_OutputsCntr)
			dgReleTextColumns.Name = arrMatrixOutputs(relay_OutputsCntr)

			DataGrid_Matix.Columns.Add(dgReleTextColumns)
		Next
	End Sub

	''' <summary>
	''' Rows are cleared first and then added in index order, each headed by arrMatrixInputs at the
	''' same index. Because disabled indexes are skipped, a grid row number does not equal its input
	''' index once any entry is skipped.
	''' </summary>
	Private Sub createMatrixTableRows()
		DataGrid_Matix.Rows.Clear()

		For indxInputCntr As Byte = 0 To 31
			' And evaluates both sides, so IEC104ProtectionRowsEnableDisableTable is read for all
			' 32 indexes even past inputCount. The title is set on the index returned by Rows.Add.
			If (MBVariable.inputCount > indxInputCntr) And (MBVariable.IEC104ProtectionRowsEnableDisableTable(indxInputCntr) = "1") Then
				'Add an empty row to the DataGrid
				Dim addedRowIdx As Integer = Me.DataGrid_Matix.Rows.Add("")

				'Set the title of the row
				Me.DataGrid_Matix.Rows(addedRowIdx).HeaderCell.Value = arrMatrixInputs(indxInputCntr)


			End If
		Next

		' Indexes 32–127 depend only on their enable flag being "1", with no count limit.
		For indxCurrIOCntr As Byte = 32 To 127
			If (MBVariable.IEC104ProtectionRowsEnableDisableTable(indxCurrIOCntr) = "1") Then
				Me.DataGrid_Matix.Rows.Add("")
				' Relies on the grid's placeholder new row being last, so NewRowIndex - 1 is the
				' row just added.
				Me.DataGrid_Matix.Rows(DataGrid_Matix.NewRowIndex - 1).HeaderCell.Value = arrMatrixInputs(indxCurrIOCntr)

			End If
		Next

	End Sub

	Private Sub BtnReadMatrix_Click(sender As Object, e As EventArgs) Handles BtnReadMatrix.Click
		Try
			' Tmr_Scada stays off through both reads and fills and is turned back on at the end
			' of this block, or in the Catch below.
			Tmr_Scada.Enabled = False
			' Clears any status left by a previous read or write before this read starts.
			TlStrp_ReadState.Text = ""
			BtnClearScreen.Enabled = False
			' Cells show black while reading and switch to red after both reads succeed.
			Me.DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Black
			Me.DataGrid_Matix.DefaultCellStyle.SelectionForeColor = Color.Black
			' Clears old values so a failed read cannot leave stale data looking current.
			ClearMatrix()
			' Must be reset here, because the read methods only ever set it to True.
			matrixRdFailed = False
			ReadFromDeviceMatrix()
			' A fill runs only while no failure has been recorded, so buffers from a failed read
			' are never shown.
			If Not matrixRdFailed Then FillDataGridMatrixData()

			ReadFromDeviceLatchMatrix()
			If Not matrixRdFailed Then FillDataGridLatchMatrixData()

			If matrixRdFailed Then
				TlStrp_ReadState.Text = "Read Fail"
			Else
				TlStrp_ReadState.Text = "Read Successfull"
				DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Red
				DataGrid_Matix.DefaultCellStyle.SelectionForeColor = Color.Red
				' Writing is enabled only after both reads succeed.
				BtnWriteMatrix.Enabled = True
			End If
			BtnClearScreen.Enabled = True
			' Checks IsDisposed so the progress bar is not touched on a form already closed.
			If Me.IsDisposed = False Then SetPrgrssBrVal(False, 64, 32, 1, 0)
			Tmr_Scada.Enabled = True


		Catch ex As Exception
			TlStrp_ReadState.Text = "Read Fail"
			BtnClearScreen.Enabled = True
			Tmr_Scada.Enabled = True
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/BtnReadMatrix_Click" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub
	''' <summary>
	''' UnLockDevCnfgRdPassWord and Glb_ReadHoldingRegister each report success with 1. Any other
	''' value, or an exception, sets matrixRdFailed, which the caller checks. On success the read
	''' buffer is packed into Matrix_Buff as 320 UIntegers, so MBRdRegBuf must hold at least 640
	''' words.
	''' </summary>
	Private Sub ReadFromDeviceMatrix()
		Dim RtrnVal As Integer
		Try
			RtrnVal = UnLockDevCnfgRdPassWord()
			If RtrnVal = 1 Then
				Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)               'Clears read buffer
				MBVariable.SetMBVars(4416, 64, 5)
				SetPrgrssBrVal(True, 64, 10, 1, 0)
				TlStrp_ReadState.Text = "Read Started"
				ReadSequenceSuccesfullyDone = False

				RtrnVal = MBVariable.Glb_ReadHoldingRegister() ' Read in here
				If RtrnVal = 1 Then
					ConvertUshortArrayToUInteger(MBVariable.MBRdRegBuf, Matrix_Buff)
				Else
					TlStrp_ReadState.Text = "Read Fail"
					matrixRdFailed = True
					If Me.IsDisposed = False Then
						SetPrgrssBrVal(False, 64, 32, 1, 0)
					End If
				End If
			Else
				matrixRdFailed = True
			End If

			' Re-enables the tab and buttons whether the read succeeded or the unlock failed, but
			' not when an exception is caught.
			Main_TabLeft.Enabled = True
			Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

		Catch ex As Exception
			matrixRdFailed = True
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ReadFromDeviceMatrix() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub

	''' <summary>
	''' Splits each 16-bit register of MBRdRegBuf into two bytes, low byte first. For example, word
	''' &amp;H1234 at index 3 gives buffer(6) = &amp;H34 and buffer(7) = &amp;H12. The register
	''' count is half the byte buffer length, so that length is expected to be even.
	''' </summary>
	Private Sub ConvertParametersToByteMatrix()
		Dim indxCntr As Integer = 0
		Dim indxCntr1 As Integer
		Dim MatrixBufSize As Integer
		Array.Clear(DK411_ConfigBuffer, 0, DK411_ConfigBuffer.Length) ' Clears Devicer Configuration

		MatrixBufSize = CType(DK411_ConfigBuffer.Length / 2 - 1, Integer)

		For indxCntr = 0 To MatrixBufSize
			DK411_ConfigBuffer((indxCntr * 2) + 1) = CType(MBVariable.MBRdRegBuf(indxCntr) >> 8, Byte)
			DK411_ConfigBuffer(indxCntr * 2) = CType(MBVariable.MBRdRegBuf(indxCntr) And &HFF, Byte)
			indxCntr1 = indxCntr
		Next
		indxCntr1 = 0
	End Sub
	''' <summary>
	''' Packs 640 words into 320 UIntegers, taking the odd-index word as the high half. For example,
	''' sourceArr(0) = &amp;H0001 and sourceArr(1) = &amp;H0002 give destArr(0) = &amp;H00020001.
	''' destArr is zeroed first and must hold at least 320 entries.
	''' </summary>
	Private Sub ConvertUshortArrayToUInteger(ByVal sourceArr As UShort(), ByRef destArr As UInteger())
		Dim indxCntr As Short

		Array.Clear(destArr, 0, destArr.Length)

		For indxCntr = 0 To 319
			destArr(indxCntr) = (CUInt(sourceArr((indxCntr * 2) + 1)) << 16) Or sourceArr(indxCntr * 2)
		Next

	End Sub
	''' <summary>
	''' Starts at word Indx and steps 2 up to Indx + 319, so it reads 160 word pairs and fills only
	''' destArr(0) to destArr(159); the rest stay zeroed. With Indx = 0, the counter takes 0, 2, …
	''' 318 and the offset divided by 2 is always exact. Indx + 319 must fit in a Short.
	''' </summary>
	Private Sub ConvertUshortArrayToUIntegerWithIndex(ByVal sourceArr As UShort(), ByRef destArr As UInteger(), ByVal Indx As Integer)
		Dim indxCntr As Short


		Array.Clear(destArr, 0, destArr.Length)

		Dim loopStart As Short = Indx
		Dim loopStop As Short = Indx + 319

		For indxCntr = loopStart To loopStop Step 2
			destArr(Math.Round((indxCntr - Indx) / 2)) = (CUInt(sourceArr(indxCntr + 1)) << 16) Or sourceArr(indxCntr)
		Next

	End Sub

	''' <summary>
	''' Reverses ConvertUshortArrayToUInteger by putting the low half at the even index and the high
	''' half at the odd index. For example, &amp;H00020001 becomes 1 and then 2. destArr needs at
	''' least 640 entries.
	''' </summary>
	Private Sub ConvertUIntegerArrayToUshortArray(ByVal sourceArr As UInteger(), ByRef destArr As UShort())
		Dim indxCntr As Integer

		Array.Clear(destArr, 0, destArr.Length)

		For indxCntr = 0 To 319
			destArr(2 * indxCntr) = CType((sourceArr(indxCntr) And &HFFFF), UShort)
			destArr((2 * indxCntr) + 1) = CType((sourceArr(indxCntr) >> 16), UShort)
		Next

	End Sub

	''' <summary>
	''' Only clears the grid; the device and the buffers are not touched.
	''' </summary>
	Private Sub BtnClearScreen_Click(sender As Object, e As EventArgs) Handles BtnClearScreen.Click
		ClearMatrix()
	End Sub

	''' <summary>
	''' Mirrors ReadFromDeviceMatrix but fills LatchMatrix_Buff, and it sets neither the progress
	''' bar nor the status text on failure. The caller reports the outcome through matrixRdFailed.
	''' </summary>
	Private Sub ReadFromDeviceLatchMatrix()
		Dim RtrnVal As Integer
		Try
			RtrnVal = UnLockDevCnfgRdPassWord()
			If RtrnVal = 1 Then
				Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)               'Clears read buffer
				MBVariable.SetMBVars(4736, 64, 5)
				ReadSequenceSuccesfullyDone = False

				RtrnVal = MBVariable.Glb_ReadHoldingRegister() ' Read in here
				If RtrnVal = 1 Then
					ConvertUshortArrayToUInteger(MBVariable.MBRdRegBuf, LatchMatrix_Buff)
				Else
					matrixRdFailed = True
				End If
			Else
				matrixRdFailed = True
			End If

			Main_TabLeft.Enabled = True
			Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

		Catch ex As Exception
			matrixRdFailed = True
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ReadFromDeviceMatrix() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub
	''' <summary>
	''' Performs the same low-byte-first split as ConvertParametersToByteMatrix into the latch
	''' buffer. Any error is caught and reported here instead of reaching the caller.
	''' </summary>
	Private Sub ConvertParametersToByteLatchMatrix()
		Try
			Dim indxCntr As Integer = 0
			Dim indxCntr1 As Integer

			Dim MatrixBufSize As Integer

			Array.Clear(DK411_ConfigBuffer_Latch_M, 0, DK411_ConfigBuffer_Latch_M.Length) ' Clears Devicer Configuration
			MatrixBufSize = CType(DK411_ConfigBuffer_Latch_M.Length / 2 - 1, Integer)

			For indxCntr = 0 To MatrixBufSize
				DK411_ConfigBuffer_Latch_M((indxCntr * 2) + 1) = CType(MBVariable.MBRdRegBuf(indxCntr) >> 8, Byte)
				DK411_ConfigBuffer_Latch_M(indxCntr * 2) = CType(MBVariable.MBRdRegBuf(indxCntr) And &HFF, Byte)
				indxCntr1 = indxCntr
			Next
			indxCntr1 = 0
		Catch ex As Exception
			If EXCEPTION_MSG_PERMISSION Then
				MessageBox.Show("frmGlobalMain_OG0201/ConvertParametersToByteLatchMatrix() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
			End If
		End Try
	End Sub


End Class
End Namespace
