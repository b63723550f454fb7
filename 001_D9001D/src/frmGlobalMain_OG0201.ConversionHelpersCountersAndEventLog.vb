' Helpers for a partial form that move device settings between three buffers: the byte-level
' DK411_ConfigBuffer, the register read buffer MBRdRegBuf and the register write buffer
' MBWrRegBuf. Registers read from the device are split into bytes with ConvertParametersToByte.
' Edited bytes are packed back into words with ConvertParametersToInt or its calibration-skipping
' variant. Matrix grids are packed into pairs of 16-bit registers in two layouts, one for the
' device and one for files. The remaining routines switch the left-hand tab panels behind a
' password prompt, write or reset device counters through unlock-then-write sequences, and decode
' raw event-log records.
Imports System.IO
Imports D9001D.MBVariable
Imports System.Threading
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "OG0201"

    ''' <summary>
    ''' Packs one block of ten 2-byte fields into DK411_ConfigBuffer at 2342–2361 plus
    ''' paramGroupOffset, taken from two combo boxes and eight numeric boxes. Any exception ends the
    ''' method quietly, and the fields written before it stay in place.
    ''' </summary>
    Private Sub GetProcGUI_67N_IEF(ByVal paramGroupOffset As Integer)
        Try
            Dim ProtFuncIndx As Integer
            Dim TempByteArr() As Byte
            ' Each field starts two bytes after the one before it. The two bytes IntToByte returns
            ' go to the field index and the index after it.
            ProtFuncIndx = 2342 + paramGroupOffset
            ' The combo box's first entry encodes as 0 and any other entry as 14. The same rule
            ' applies to ComboBox10 below.
            If (ComboBox9.SelectedIndex = 0) Then
                TempByteArr = IntToByte(0)
            Else
                TempByteArr = IntToByte(14)
            End If
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)
            ProtFuncIndx = 2344 + paramGroupOffset
            ' Most numeric values are scaled by 100 before encoding, so 1.25 is stored as 125.
            ' NumericUpDown21 and NumericUpDown22 are stored unscaled.
            TempByteArr = IntToByte(NumericUpDown20.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2346 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown21.Value)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2348 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown18.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2350 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown19.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2352 + paramGroupOffset
            If (ComboBox10.SelectedIndex = 0) Then
                TempByteArr = IntToByte(0)
            Else
                TempByteArr = IntToByte(14)
            End If
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2354 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown25.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2356 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown22.Value)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2358 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown23.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

            ProtFuncIndx = 2360 + paramGroupOffset
            TempByteArr = IntToByte(NumericUpDown24.Value * 100)
            DK411_ConfigBuffer(ProtFuncIndx) = TempByteArr(0)
            DK411_ConfigBuffer(ProtFuncIndx + 1) = TempByteArr(1)

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Align String Methods For Character addressing"

    ''' <summary>
    ''' Reads characters whose bytes are swapped inside each 16-bit word. An even absolute position
    ''' takes the byte after it and an odd one takes the byte before it. For example, addr 10 with
    ''' length 3 reads bytes 11, 10 and 13. When the last position is even, the byte one past the
    ''' range is read, so the array must reach it.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim dstArr(length - 1) As Char
        For i As Integer = 0 To length - 1
            If (addr + i) Mod 2 = 0 Then
                dstArr(i) = ChrW(sourceArry(addr + i + 1))
            Else
                dstArr(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return dstArr
    End Function

    ''' <summary>
    ''' Mirror of AlignReadChar using the same even/odd swap, so text written here reads back
    ''' unchanged. Only character codes 0–255 fit a byte, and charArry needs at least Length items.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)
        For i As Integer = 0 To Length - 1
            If (addr + i) Mod 2 = 0 Then
                sourceArry(addr + i + 1) = AscW(charArry(i))
            Else
                sourceArry(addr + i - 1) = AscW(charArry(i))
            End If
        Next
    End Sub

#End Region

#Region "GetCharArrayFromBuffer"

    ''' <summary>
    ''' Plain sequential read with no word swap, one character per byte. It returns a String despite
    ''' the name.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim dstStr As String = ""
        For i As Integer = 0 To Length - 1
            dstStr &= ChrW(sourceArry(addr + i))
        Next
        Return dstStr
    End Function

#End Region

#Region "Convert Byte Int Methods"

    ''' <summary>
    ''' Splits each read register into two bytes: the low byte goes to the even index and the high
    ''' byte to the odd index. Register 0x1234 at i = 0 gives byte 0 = 0x34 and byte 1 = 0x12. The
    ''' loop covers half the buffer's byte length.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            DK411_ConfigBuffer((i * 2) + 1) = CType((MBRdRegBuf(i) >> 8), Byte)
            DK411_ConfigBuffer((i * 2)) = CType((MBRdRegBuf(i) And 255), Byte)
        Next
    End Sub

    ''' <summary>
    ''' File layout, as on the device: entry n of the 160 matrix entries occupies registers
    ''' 4416 + 2n (low word) and 4417 + 2n (high word), and the 160 latch entries use the same
    ''' scheme from 4736.
    ''' </summary>
    Private Sub ConvertMatrixParametersToInt16ForFile()
        ' The grid is copied into Matrix_Buff first, so the registers reflect what is currently
        ' shown. The latch grid is handled the same way below.
        GetMatrixDataFromDataGrid()
        For i As Integer = 0 To 160 - 1
            MBWrRegBuf(4416 + (2 * i)) = CUShort(Matrix_Buff(i) And 65535)
            MBWrRegBuf(4416 + (2 * i) + 1) = CUShort(Matrix_Buff(i) >> 16)
        Next

        GetLatchMatrixDataFromDataGrid()
        For i As Integer = 0 To 160 - 1
            MBWrRegBuf(4736 + (2 * i)) = CUShort(LatchMatrix_Buff(i) And 65535)
            MBWrRegBuf(4736 + (2 * i) + 1) = CUShort(LatchMatrix_Buff(i) >> 16)
        Next
    End Sub

    ''' <summary>
    ''' Device layout for the same 160 + 160 entries. i steps through even offsets 0–318, and i / 2
    ''' gives entry 0–159. The bases 4352 and 4672 are 64 below the file bases 4416 and 4736, which
    ''' matches the 64-register shift in ConvertParametersToIntWithoutCalibrationBlock.
    ''' </summary>
    Private Sub ConvertMatrixParametersToInt16()
        GetMatrixDataFromDataGrid()
        For i As Integer = 0 To 320 - 1 Step 2
            MBWrRegBuf(4352 + i) = CUShort(Matrix_Buff((i / 2)) And 65535)
            MBWrRegBuf(4352 + i + 1) = CUShort(Matrix_Buff((i / 2)) >> 16)
        Next

        GetLatchMatrixDataFromDataGrid()
        For i As Integer = 0 To 320 - 1 Step 2
            MBWrRegBuf(4672 + i) = CUShort(LatchMatrix_Buff((i / 2)) And 65535)
            MBWrRegBuf(4672 + i + 1) = CUShort(LatchMatrix_Buff((i / 2)) >> 16)
        Next
    End Sub

    ''' <summary>
    ''' Inverse of ConvertMatrixParametersToInt16ForFile: the word at the odd offset is the high
    ''' half. The largest index, 319, still fits the Int16 loop variable. The grid is cleared first,
    ''' as the fill routines only ever set marks.
    ''' </summary>
    Private Sub ConvertMatrixParametersToIntForFile()
        ClearMatrix()
        For i As Int16 = 0 To 160 - 1
            ' The high word is widened to UInt32 before the shift. A UInt16 shift count is masked
            ' to 0–15 in VB, so shifting by 16 without widening would leave the value unshifted.
            ' Registers 1 and 0x2345 give 0x00012345.
            Matrix_Buff(i) = (CType((MBRdRegBuf(4416 + ((i * 2) + 1))), UInt32) << 16 Or CType(MBRdRegBuf(4416 + (i * 2)), UInt32))
        Next
        FillDataGridMatrixData()

        For i As Int16 = 0 To 160 - 1
            LatchMatrix_Buff(i) = (CType((MBRdRegBuf(4736 + ((i * 2) + 1))), UInt32) << 16 Or CType(MBRdRegBuf(4736 + (i * 2)), UInt32))
        Next
        FillDataGridLatchMatrixData()
    End Sub

    ''' <summary>
    ''' Inverse of ConvertParametersToByte: the odd byte becomes the high half and the even byte the
    ''' low half, so bytes 0x34, 0x12 give 0x1234. The shift by 8 happens on a UShort, which stays
    ''' within its 0–15 shift range.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            MBWrRegBuf(i) = (CType(CType(CUShort(CUShort(DK411_ConfigBuffer((i * 2) + 1)) << 8), UInt16), UInt32) Or CType(CType(DK411_ConfigBuffer((i * 2)), UInt16), UInt32))
        Next
    End Sub

    ''' <summary>
    ''' Skips the first 64 registers, which are the first 128 bytes of the buffer, and moves the
    ''' rest down to start at MBWrRegBuf(0). Register 64, built from bytes 128 and 129, lands in
    ''' MBWrRegBuf(0).
    ''' </summary>
    Private Sub ConvertParametersToIntWithoutCalibrationBlock()
        For i As Integer = 64 To (DK411_ConfigBuffer.Length / 2D) - 1
            MBWrRegBuf((i - 64)) = (CType(CType(CUShort(CUShort(DK411_ConfigBuffer((i * 2) + 1)) << 8), UInt16), UInt32) Or CType(CType(DK411_ConfigBuffer((i * 2)), UInt16), UInt32))
        Next
    End Sub
#End Region

#Region "Move Read Reg Wrte Reg Data"

    ''' <summary>
    ''' Copies element by element up to RdReg's upper bound, so WrReg must be at least as long.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        For i As Integer = 0 To UBound(RdReg)
            WrReg(i) = RdReg(i)
        Next
    End Sub

#End Region

#Region "Bit Set Clear functions"

    ''' <summary>
    ''' Any positive setVal sets the bit, and zero or a negative value clears it. For Bit 3, setMask
    ''' is 8 and clearMask is &amp;HFFF7. Bit must be 0–15 so the mask fits a UInt16.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim setMask As UInt16 = 1 << Bit
        Dim clearMask As UInt16 = &HFFFF Xor setMask
        If setVal > 0 Then
            dstVal = dstVal Or setMask
        Else
            dstVal = dstVal And clearMask
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 if the bit is set in srcVal and 0 otherwise.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim tmpVal As Integer = 0
        Dim setMask As UInt16 = 1 << Bit
        Dim clearMask As UInt16 = &HFFFF Xor setMask
        If (srcVal And setMask) > 0 Then
            tmpVal = 1
        End If
        Return tmpVal
    End Function

    ''' <summary>
    ''' Maps an exact suffix string such as "_BIT12d" to a bit number 0–15. Any other string gives
    ''' -1, which is not a usable bit number for SetClearBIT or GetBitParameterValue.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim tmp As Integer = -1
        Select Case str
            Case "_BIT0d"
                tmp = 0
            Case "_BIT1d"
                tmp = 1
            Case "_BIT2d"
                tmp = 2
            Case "_BIT3d"
                tmp = 3
            Case "_BIT4d"
                tmp = 4
            Case "_BIT5d"
                tmp = 5
            Case "_BIT6d"
                tmp = 6
            Case "_BIT7d"
                tmp = 7
            Case "_BIT8d"
                tmp = 8
            Case "_BIT9d"
                tmp = 9
            Case "_BIT10d"
                tmp = 10
            Case "_BIT11d"
                tmp = 11
            Case "_BIT12d"
                tmp = 12
            Case "_BIT13d"
                tmp = 13
            Case "_BIT14d"
                tmp = 14
            Case "_BIT15d"
                tmp = 15
            Case Else
                tmp = -1
        End Select
        Return tmp
    End Function

    ''' <summary>
    ''' Linear search of the ParameterCollection table: column 1 holds the name and column 2 the
    ''' address. The first matching row wins, and -1 means no row matched.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim tmpVal As Integer = -1
        For Each drow As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If drow.Item(1) = Str Then
                tmpVal = drow.Item(2)
                Return tmpVal
            End If
        Next
        Return tmpVal
    End Function

#End Region

#Region "Universal Functions Start Here"

    Private Sub Main_TabLeft_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab 0 is always allowed. Once CnfgModeEnable is set, tabs 1–4 open directly and any other
    ''' index hides every panel. Otherwise the password dialog is shown on each change.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()
        If Main_TabLeft.SelectedIndex = 0 Then
            Main_TabLeft_Select(0)
        Else
            If CnfgModeEnable = True Then
                If Main_TabLeft.SelectedIndex = 1 Then
                    Main_TabLeft_Select(1)
                ElseIf Main_TabLeft.SelectedIndex = 2 Then
                    Main_TabLeft_Select(2)
                ElseIf Main_TabLeft.SelectedIndex = 3 Then
                    Main_TabLeft_Select(3)
                ElseIf Main_TabLeft.SelectedIndex = 4 Then
                    Main_TabLeft_Select(4)
                Else
                    Main_TabLeft_Select(10) 'NO SUCH INDEX ASSiGNED FOR THIS PAGE
                End If
            Else
                ' On success CheckPassWord has already shown panel 1, and the requested tab then
                ' replaces it. On failure it selects tab 0. Setting SelectedIndex to 0 raises
                ' SelectedIndexChanged again, which re-runs this method with index 0.
                If CheckPassWord() And Not (Main_TabLeft.SelectedIndex = 0) Then
                    If Main_TabLeft.SelectedIndex = 1 Then
                        Main_TabLeft_Select(1)
                    ElseIf Main_TabLeft.SelectedIndex = 2 Then
                        Main_TabLeft_Select(2)
                    ElseIf Main_TabLeft.SelectedIndex = 3 Then
                        Main_TabLeft_Select(3)
                    ElseIf Main_TabLeft.SelectedIndex = 4 Then
                        Main_TabLeft_Select(4)
                    Else
                        Main_TabLeft_Select(10) 'NO SUCH INDEX ASSiGNED FOR THIS PAGE, CONFIG NOT ENABLED
                    End If
                Else
                    Main_TabLeft_Select(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exactly one panel is made visible for indices 0–4, and any other value (default 10) hides
    ''' them all. Leaving tab 0 stops Tmr_Scada, re-enables both read buttons and removes job 1. Tab
    ''' 0 does the reverse.
    ''' </summary>
    Private Sub Main_TabLeft_Select(Optional ByVal idx As Byte = 10)
        If idx = 0 Then
            Main_TabLeft.SelectedIndex = 0
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Pnl_ProtFunc.Visible = False
            Pnl_IEC104.Visible = False
            Pnl_IEC103.Visible = False
            Tmr_Scada.Enabled = True
            ' Job 1 is queued only when connected, when DevTypInfo(0) is not 56432, and when
            ' monitoring is cancelled. And evaluates all three conditions.
            If ConnectStatus And Not DevTypInfo(0) = 56432 And ConnectionDataPack.CancelMonitoring = True Then
                AddJob(1, 0, True)
            End If
        ElseIf idx = 1 Then
            Pnl_ProtFunc.Visible = False
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Pnl_IEC104.Visible = False
            Pnl_IEC103.Visible = False
            Tmr_Scada.Enabled = False
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
            RemoveJob(1)
        ElseIf idx = 2 Then
            Pnl_ProtFunc.Visible = True
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = False
            Pnl_IEC104.Visible = False
            Pnl_IEC103.Visible = False
            Tmr_Scada.Enabled = False
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
            RemoveJob(1)
        ElseIf idx = 3 Then
            Pnl_IEC104.Visible = True
            Pnl_ProtFunc.Visible = False
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = False
            Pnl_IEC103.Visible = False
            Tmr_Scada.Enabled = False
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
            RemoveJob(1)
        ElseIf idx = 4 Then
            Pnl_IEC103.Visible = True
            Pnl_IEC104.Visible = False
            Pnl_ProtFunc.Visible = False
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = False
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
            RemoveJob(1)
        Else
            Pnl_ProtFunc.Visible = False
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = False
            Pnl_IEC104.Visible = False
            Pnl_IEC103.Visible = False
            Btn_RdFrmDev.Enabled = True
            Btn_RdFrmFile.Enabled = True
            RemoveJob(1)
        End If
    End Sub

    ''' <summary>
    ''' Shows the password form modally. The result sets CnfgModeEnable for the rest of the session
    ''' and selects panel 1 on a match or panel 0 otherwise.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim tmpVal As Boolean = False
        passForm.ShowDialog()

        If passForm.GetSetPassMatch = True Then
            Main_TabLeft_Select(1)
            CnfgModeEnable = True
            tmpVal = True
        Else
            Main_TabLeft_Select(0)
            CnfgModeEnable = False
            tmpVal = False
        End If
        Return tmpVal
    End Function

    ''' <summary>
    ''' Controls.Find with True searches nested controls, and a group box that is not found is
    ''' skipped. Each label row is 37 pixels, so 8 inputs give a height of 296.
    ''' </summary>
    Private Sub resizeInputOutputlabelGroupBoxes()
        Dim tmpGrpBox As GroupBox
        tmpGrpBox = CType(Controls.Find("GrpBx_Input_Labels", True).FirstOrDefault(), GroupBox)
        If tmpGrpBox IsNot Nothing Then
            tmpGrpBox.Height = inputCount * 37
        End If
        tmpGrpBox = CType(Controls.Find("GrpBx_Output_Labels", True).FirstOrDefault(), GroupBox)
        If tmpGrpBox IsNot Nothing Then
            tmpGrpBox.Height = outputCount * 37
        End If
    End Sub

    ''' <summary>
    ''' Reinterprets the 16 bits as two's complement. 65535 becomes -1, 32768 becomes -32768, and
    ''' 0–32767 stay as they are.
    ''' </summary>
    Public Shared Function UShortToShort(ByVal u As UShort) As Short
        If u > Short.MaxValue Then
            Return CShort(u - 65536)
        Else
            Return CShort(u)
        End If
    End Function
#End Region

#Region "Write CounterValue"

    ''' <summary>
    ''' Prompts for a counter value, scales it by tmpMultiply and writes it to register tmpAddr.
    ''' With multiplier 100, typing 12 writes 1200. Exceptions other than overflow are swallowed.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)
        Try
            Dim intputVal As String
            Dim CVal As UInt32 = 0

            ' InputBox returns an empty string on Cancel, and IsNumeric rejects it, so Cancel
            ' shows the non-numeric message.
            intputVal = InputBox("Set Counter Value :", MsgBxPrgTitleStr, "")
            If IsNumeric(intputVal) = True Then
                If (IsUint32(intputVal) = True) Then
                    UInt32.TryParse(intputVal, CVal)
                    ' CVal times tmpMultiply is computed in a wider type and narrowed back to
                    ' UInt32 for the call. A product outside the UInt32 range throws and is
                    ' reported as out of range.
                    If (Write_CounterValueUint32((CVal * tmpMultiply), tmpAddr) = True) Then
                        MsgBox("Counter Value Succesfully Updated")
                    Else
                        MsgBox("Counter Value Update Failed")
                    End If
                Else
                    MsgBox("Value must be a decimal")
                End If
            Else
                MsgBox("Non Numeric Value Typed")
            End If

        Catch ex As OverflowException
            MsgBox("Counter Value Out Of Range")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Three steps in fixed order: unlock, then write the 32-bit value to the two registers at
    ''' &amp;H1400, then write 43690 to Addr. Each step must return 1 for the next to run. Any
    ''' failure or exception returns False, and earlier steps are not undone.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        Try
            Dim tmpVal As Integer = UnLockDevCnfgRdPassWord()
            If tmpVal = 1 Then
                ' The high word goes to register 1 and the low word to register 0. 70000 splits
                ' into 1 and 4464.
                MBWrRegBuf(1) = CUShort((CVal >> &H10) And &HFFFF)
                MBWrRegBuf(0) = CUShort(CVal And &HFFFF)
                SetMBVars(&H1400, 2, 1)
                tmpVal = Glb_WriteMultiRegister()
                If (tmpVal = 1) Then
                    MBRegisterDataVar = 43690
                    SetMBVars(Addr, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch
            Return False
        End Try
    End Function

#End Region

#Region "Reset"

    Private Sub Btn_Reset_MinCounters_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", MsgBxPrgTitleStr, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' Codes 92–106 reset the minimum values, and the maximum handler below uses the
            ' adjacent range 107–121.
            If ResetCounters(16387, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' After unlocking, writes the values startIndx to startIndx + cCount - 1 one at a time to
    ''' register Addr. The first failed write returns False, and earlier writes stay done.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer, ByVal cCount As Integer, ByVal startIndx As Integer) As Boolean
        Dim tmpVal As Integer = UnLockDevCnfgRdPassWord()
        If tmpVal = 1 Then
            For i As Integer = 0 To cCount - 1
                MBRegisterDataVar = CUShort((i + startIndx))
                SetMBVars(Addr, 1, 1)
                If (Glb_WriteSingleRegister() <> 1) Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Btn_Reset_MaxCounters_Click(sender As Object, e As EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", MsgBxPrgTitleStr, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If ResetCounters(16387, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub
#End Region

#Region "Reading History of the File and device time to time"
    ''' <summary>
    ''' Both handlers only queue a job through AddJob instead of doing the work on the click.
    ''' </summary>
    Private Sub Btn_WriteEventsToFile_Click(sender As Object, e As EventArgs)
        AddJob(6, 1, False)
    End Sub

    Private Sub Btn_ReadEventLogFromDevice_Click(sender As Object, e As EventArgs)
        AddJob(3, 1, False)
    End Sub

    ''' <summary>
    ''' Unpacks one raw record of at least 63 registers. Register 3 holds the event and its argument
    ''' as two bytes, registers 4–9 hold four-byte input, output and LED state groups, and register
    ''' 24 holds the alarm bits both as a 32-bit value and as four bytes. Registers 26–61 hold the
    ''' measurements.
    ''' </summary>
    Private Sub Resolve_EventLogRawData(ByRef eventLog As EventLog, ByRef RawData() As UInt16)
        eventLog.RecordTime = Convert_MBUshortToUint32(RawData, 0)
        eventLog.Evnt = Convert_MBUshortToUint8(RawData, 3, 0)
        eventLog.Arg = Convert_MBUshortToUint8(RawData, 3, 1)
        eventLog.InputStates(0) = Convert_MBUshortToUint8(RawData, 4, 0)
        eventLog.InputStates(1) = Convert_MBUshortToUint8(RawData, 4, 1)
        eventLog.InputStates(2) = Convert_MBUshortToUint8(RawData, 5, 0)
        eventLog.InputStates(3) = Convert_MBUshortToUint8(RawData, 5, 1)
        eventLog.OutStates(0) = Convert_MBUshortToUint8(RawData, 6, 0)
        eventLog.OutStates(1) = Convert_MBUshortToUint8(RawData, 6, 1)
        eventLog.OutStates(2) = Convert_MBUshortToUint8(RawData, 7, 0)
        eventLog.OutStates(3) = Convert_MBUshortToUint8(RawData, 7, 1)
        eventLog.Led(0) = Convert_MBUshortToUint8(RawData, 8, 0)
        eventLog.Led(1) = Convert_MBUshortToUint8(RawData, 8, 1)
        eventLog.Led(2) = Convert_MBUshortToUint8(RawData, 9, 0)
        eventLog.Led(3) = Convert_MBUshortToUint8(RawData, 9, 1)
        eventLog.AlarmBits = Convert_MBUshortToUint32(RawData, 24)
        eventLog.alarm_bits(0) = Convert_MBUshortToUint8(RawData, 24, 0)
        eventLog.alarm_bits(1) = Convert_MBUshortToUint8(RawData, 24, 1)
        eventLog.alarm_bits(2) = Convert_MBUshortToUint8(RawData, 25, 0)
        eventLog.alarm_bits(3) = Convert_MBUshortToUint8(RawData, 25, 1)
        eventLog.R_VR = RawData(26)
        eventLog.R_VS = RawData(27)
        eventLog.R_VT = RawData(28)
        eventLog.R_IR = RawData(29)
        eventLog.R_IS = RawData(30)
        eventLog.R_IT = RawData(31)
        eventLog.R_IN = RawData(32)
        eventLog.R_INs = RawData(33)
        eventLog.R_IRs = RawData(34)
        eventLog.R_ISs = RawData(35)
        eventLog.R_ITs = RawData(36)
        eventLog.R_V2 = RawData(37)
        eventLog.R_I2 = RawData(38)
        ' These fields are signed and are converted with UShortToShort; the others are kept as unsigned
        ' raw values.
        eventLog.R_T32Q = UShortToShort(RawData(39))
        eventLog.R_V1 = RawData(40)
        eventLog.R_I1 = RawData(41)
        eventLog.R_URS = RawData(42)
        eventLog.R_UST = RawData(43)
        eventLog.R_UTR = RawData(44)
        eventLog.R_PR = UShortToShort(RawData(45))
        eventLog.R_PS = UShortToShort(RawData(46))
        eventLog.R_PT = UShortToShort(RawData(47))
        eventLog.R_TOTP = UShortToShort(RawData(48))
        eventLog.R_QR = UShortToShort(RawData(49))
        eventLog.R_QS = UShortToShort(RawData(50))
        eventLog.R_QT = UShortToShort(RawData(51))
        eventLog.R_TOTQ = UShortToShort(RawData(52))
        eventLog.R_SR = UShortToShort(RawData(53))
        eventLog.R_SS = UShortToShort(RawData(54))
        eventLog.R_ST = UShortToShort(RawData(55))
        eventLog.R_TOTS = UShortToShort(RawData(56))
        eventLog.R_COSR = UShortToShort(RawData(57))
        eventLog.R_COSS = UShortToShort(RawData(58))
        eventLog.R_COST = UShortToShort(RawData(59))
        eventLog.R_COS = UShortToShort(RawData(60))
        eventLog.R_FRQ = RawData(61)
        eventLog.Arq2 = Convert_MBUshortToUint8(RawData, 62, 0)
        Dim CRC As Integer = 0
        ' Sums both bytes of registers 0–31 (64 bytes) and keeps the low 8 bits, so a sum of 300
        ' gives 44. A sum of exactly zero is stored as 118 instead.
        For i As Integer = 0 To 31
            For j As Integer = 0 To 1
                CRC += Convert_MBUshortToUint8(RawData, i, j)
            Next
        Next
        If CRC = 0 Then
            eventLog.R_CRC = 118 ' &H76
        Else
            eventLog.R_CRC = CRC And 255
        End If
    End Sub

    ''' <summary>
    ''' Builds the 17-column Events table. Every column except Event No holds preformatted text.
    ''' Adding a second table named Events to the same DataSet throws, so this must run once.
    ''' </summary>
    Private Sub Init_EventsTable()
        Dim EventT As New DataTable("Events")
        EventT.Columns.Add("Event No", GetType(Integer))
        EventT.Columns.Add("Date", GetType(String))
        EventT.Columns.Add("Type", GetType(String))
        EventT.Columns.Add("Alarms", GetType(String))
        EventT.Columns.Add("Phase - N", GetType(String))
        EventT.Columns.Add("Phase-Phase", GetType(String))
        EventT.Columns.Add("I1 - I2 - I3", GetType(String))
        EventT.Columns.Add("Freq", GetType(String))
        EventT.Columns.Add("P", GetType(String))
        EventT.Columns.Add("Q", GetType(String))
        EventT.Columns.Add("S", GetType(String))
        EventT.Columns.Add("Pf", GetType(String))
        EventT.Columns.Add("T32Q", GetType(String))
        EventT.Columns.Add("IG-İG", GetType(String))
        EventT.Columns.Add("i1 - i2 - i3", GetType(String))
        EventT.Columns.Add("v1 - v2", GetType(String))
        EventT.Columns.Add("States", GetType(String))
        EventsDataSet.Tables.Add(EventT)
    End Sub

#End Region

End Class
End Namespace
