' Copies parameter values from the screen's controls into the byte buffer DK124_ConfigBuffer, and
' converts that buffer to and from the 16-bit word arrays MBVariable.MBRdRegBuf and
' MBVariable.MBWrRegBuf. UpdateParametersGUIObjects walks ParameterControlsList and passes each
' control, by its type, to a LoadParameterFromBuffer routine on Read or to a save routine on
' Write. Each save routine finds the rows of DT_ParameterControls whose column 7 holds the
' control's name, uses column 1 as the starting byte index, and writes the value there as 2, 4 or
' 48 elements or as a configured number of characters; bit-flag rows instead rewrite one bit of
' the existing word. ConvertParametersToByte unpacks word i into bytes 2i (low) and 2i+1 (high),
' and ConvertParametersToInt packs them back, so saved values reach MBWrRegBuf only when
' ConvertParametersToInt runs after the save pass. Exceptions are caught and end the routine
' without a message.
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports DK_MultiControls
Imports System.Data
Imports System.Collections.Generic


Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits Form

#Region "Variables"

    ' Writing/Reading Paramters to/from the DK124_ConfigBuffer:


#End Region


#Region "Write Paramter to DK124_ConfigBuffer"


    ''' <summary>
    ''' Stores the 48 values of a DK_ScreenSelection control in consecutive buffer slots that follow
    ''' the row's register address; the slot at the address itself is left untouched.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Try
            Dim currentControl As DK_ScreenSelection
            currentControl = DirectCast(control, DK_MultiControls.DK_ScreenSelection)

            ' Every row whose name matches is written, so a control listed twice is written at
            ' both addresses.
            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then

                    Dim regaddr As Integer = row.Item(1)

                    ' ReadParameterValue2 must return at least 48 elements; a shorter array throws
                    ' inside the loop, and the slots already copied stay written.
                    Dim LoadVal() As Integer = currentControl.ReadParameterValue2

                    ' With regaddr = 100 the loop fills slots 101 through 148.
                    For ct = 0 To 47
                        DK124_ConfigBuffer(regaddr + 1 + ct) = LoadVal(ct)
                    Next
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as SaveParameterToBuffer_USS (48 values starting one slot after the address),
    ''' but for a DK_ScreenSelection_124 control.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS_124(ByVal control As Control)
        Try
            Dim currentControl As DK_ScreenSelection_124
            currentControl = DirectCast(control, DK_MultiControls.DK_ScreenSelection_124)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then

                    Dim regaddr As Integer = row.Item(1)

                    Dim LoadVal() As Integer = currentControl.ReadParameterValue2

                    For ct = 0 To 47
                        DK124_ConfigBuffer(regaddr + 1 + ct) = LoadVal(ct)
                    Next
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_USS_124() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes a DK_ComboControl value as two bytes at regaddr and regaddr + 1, with a remapping
    ''' step for the two power-factor target rows.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Try
            Dim currentControl As DK_ComboControl
            currentControl = DirectCast(control, DK_MultiControls.DK_ComboControl)

            For Each row As DataRow In DT_ParameterControls.Rows

                If (row.Item(7) = currentControl.Name) Then
                    Dim regaddr As Integer = row.Item(1)

                    ' Dim LoadVal(1) gives a zero-filled two-byte array, which is what gets
                    ' written when no branch below assigns it.
                    Dim LoadVal(1) As Byte

                    ' For the "Target Cos pf1" and "Target Cos pf2" rows (column 4), a value of
                    ' 950 is stored as 350 and a value of -900 as 99. Any value from -799 to 799
                    ' matches neither branch, so bytes 0 and 0 are written.
                    If (row.Item(4) = "Target Cos pf1" Or row.Item(4) = "Target Cos pf2") Then
                        If (currentControl.ReadValue >= 800) Then
                            LoadVal = IntToByte(currentControl.ReadValue - 600)
                        ElseIf (currentControl.ReadValue <= -800) Then
                            LoadVal = IntToByte(currentControl.ReadValue + 999)
                        End If
                    Else
                        LoadVal = IntToByte(currentControl.ReadValue)
                    End If
                    DK124_ConfigBuffer(regaddr) = LoadVal(0)
                    DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                End If

            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CC() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes a DK_CmbControlD410Alarms value as two bytes. The selected value is first passed
    ''' through GetAlarmsCompRegValue together with the current value of the "CK_Cntrl_PFCPrm2"
    ''' control, so the stored number depends on both controls.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CCD410Alarms(ByVal control As Control)
        Try
            Dim currentControl As DK_CmbControlD410Alarms
            currentControl = DirectCast(control, DK_MultiControls.DK_CmbControlD410Alarms)

            For Each row As DataRow In DT_ParameterControls.Rows

                If (row.Item(7) = currentControl.Name) Then
                    Dim regaddr As Integer = row.Item(1)

                    Dim LoadVal(1) As Byte
                    Dim CompType As Integer = GetDynamicCompCCntrlValue("CK_Cntrl_PFCPrm2")
                    Dim CompRegValue As Integer = GetAlarmsCompRegValue(CompType, currentControl.ReadValue)

                    LoadVal = IntToByte(CompRegValue)
                    DK124_ConfigBuffer(regaddr) = LoadVal(0)
                    DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                End If

            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CCD410Alarms() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Copies the four bytes of a DK_IPSelectControl's ByteValue into regaddr through regaddr + 3,
    ''' keeping their order and without any swap.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Try
            Dim currentControl As DK_IPSelectControl
            currentControl = DirectCast(control, DK_MultiControls.DK_IPSelectControl)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then

                    Dim regaddr As Integer = row.Item(1)

                    Dim dselectval() As Byte = currentControl.ByteValue
                    DK124_ConfigBuffer(regaddr) = dselectval(0)
                    DK124_ConfigBuffer(regaddr + 1) = dselectval(1)

                    DK124_ConfigBuffer(regaddr + 2) = dselectval(2)
                    DK124_ConfigBuffer(regaddr + 3) = dselectval(3)

                End If

            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_ISC() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes a DK_NumericUpDown value as the two bytes IntToByte returns, at regaddr and regaddr +
    ''' 1.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Try
            Dim currentControl As DK_NumericUpDown
            currentControl = DirectCast(control, DK_MultiControls.DK_NumericUpDown)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then
                    Dim regaddr As Integer = row.Item(1)
                    Dim LoadVal() As Byte = IntToByte(currentControl.ReadValue)
                    DK124_ConfigBuffer(regaddr) = LoadVal(0)
                    DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_NC() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Writes a DK_CheckBox either as one bit of a shared 16-bit word or as a whole two-byte value,
    ''' depending on whether column 2 of the row contains "BIT".
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Try
            Dim currentControl As DK_CheckBox
            currentControl = DirectCast(control, DK_MultiControls.DK_CheckBox)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then
                    Dim regaddr As Integer = row.Item(1)
                    ' A bit row does a read-modify-write: the existing word is rebuilt from its
                    ' two bytes, only the chosen bit is changed, and the word is written back, so
                    ' the other 15 bits keep the values other controls stored there. For example,
                    ' word 0x0005 with bit 1 set becomes 0x0007.
                    If (row.Item(2).ToString().Contains("BIT")) Then
                        ' GetBitValue needs the whole column value to be exactly "_BIT0d" through
                        ' "_BIT15d"; any other text that contains "BIT" gives -1.
                        Dim BitNumber As Integer = GetBitValue(row.Item(2))
                        Dim SetValue As Integer = currentControl.ParameterValue
                        Dim CurrentBufferValue As UInt16 = BytesToUshort(DK124_ConfigBuffer(regaddr), DK124_ConfigBuffer(regaddr + 1))
                        ' SetClearBIT takes CurrentBufferValue ByRef and changes it in place. Any
                        ' ParameterValue above zero sets the bit, and zero or a negative value
                        ' clears it.
                        SetClearBIT(CurrentBufferValue, SetValue, BitNumber)
                        Dim LoadVal() As Byte = IntToByte(CurrentBufferValue)
                        DK124_ConfigBuffer(regaddr) = LoadVal(0)
                        DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                    Else
                        Dim LoadVal() As Byte = IntToByte(currentControl.ParameterValue)
                        DK124_ConfigBuffer(regaddr) = LoadVal(0)
                        DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                    End If
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CK() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same scheme as SaveParameterToBuffer_CK, but for a DK_ComboBox using ReadValue, so on a bit
    ''' row any selection above zero sets the bit.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Try
            Dim currentControl As DK_ComboBox
            currentControl = DirectCast(control, DK_MultiControls.DK_ComboBox)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then
                    Dim regaddr As Integer = row.Item(1)
                    If (row.Item(2).ToString().Contains("BIT")) Then
                        Dim BitNumber As Integer = GetBitValue(row.Item(2))
                        Dim SetValue As Integer = currentControl.ReadValue

                        Dim CurrentBufferValue As UInt16 = BytesToUshort(DK124_ConfigBuffer(regaddr), DK124_ConfigBuffer(regaddr + 1))
                        SetClearBIT(CurrentBufferValue, SetValue, BitNumber)
                        Dim LoadVal() As Byte = IntToByte(CurrentBufferValue)
                        DK124_ConfigBuffer(regaddr) = LoadVal(0)
                        DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                    Else
                        Dim LoadVal() As Byte = IntToByte(currentControl.ReadValue)
                        DK124_ConfigBuffer(regaddr) = LoadVal(0)
                        DK124_ConfigBuffer(regaddr + 1) = LoadVal(1)
                    End If
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterToBuffer_CB() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Writes the text of a DK_MaskedBoxControl into the buffer one byte per character, padding
    ''' with '-' up to the length given in column 9. Only rows whose column 2 contains "_BX_CHAR"
    ''' are written.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Try
            Dim currentControl As DK_MaskedBoxControl
            currentControl = DirectCast(control, DK_MultiControls.DK_MaskedBoxControl)

            For Each row As DataRow In DT_ParameterControls.Rows
                If (row.Item(7) = control.Name) Then
                    Dim regaddr As Integer = row.Item(1)
                    ' Column 9 holds the field length in bytes; with a length of 8 this array has
                    ' indices 0 to 7.
                    Dim LoadVal(CInt(row.Item(9)) - 1) As Byte 'Length - 1
                    If (row.Item(2).ToString().Contains("_BX_CHAR")) Then
                        Dim currentValue As String = currentControl.ReadValue
                        Dim charArry(LoadVal.Length - 1) As Char

                        ' Characters go in plain sequence, without the pair swap that
                        ' AllignWriteChar applies. CByte throws for a character code above 255.
                        ' Text longer than the field throws at the first extra character, after
                        ' the first Length bytes have been written.
                        For i = 0 To currentValue.Length - 1
                            charArry(i) = currentValue(i)
                            DK124_ConfigBuffer(regaddr + i) = CByte(AscW(charArry(i)))
                        Next

                        ' With length 8 and text "AB12", bytes regaddr + 4 through regaddr + 7
                        ' receive '-'. Empty text fills the whole field with '-'.
                        For i = currentValue.Length To LoadVal.Length - 1
                            charArry(i) = "-"c
                            DK124_ConfigBuffer(regaddr + i) = CByte(AscW(charArry(i)))
                        Next
                    End If
                End If
            Next row
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/SaveParameterFromBuffer_MK() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "Read Parameters from DK124_ConfigBuffer"

#End Region

#Region "Screen update"


    ''' <summary>
    ''' Routes every control in ParameterControlsList to its load routine when operation is Read, or
    ''' to its save routine when it is Write; any other operation value does nothing.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)

        Try
            If (operation = ParameterReadWriteOperation.Read) Then
                For Each control As Control In ParameterControlsList

                    Dim ctrlType As Type = control.GetType()

                    ' Only the first matching TypeOf test runs, so a control that is an instance
                    ' of more than one listed type is handled only by the earlier branch. Controls
                    ' of unlisted types are skipped.
                    If (TypeOf (control) Is DK_IPSelectControl) Then
                        LoadParameterFromBuffer_ISC(control)
                    ElseIf (TypeOf (control) Is DK_CheckBox) Then
                        LoadParameterFromBuffer_CK(control)
                    ElseIf (TypeOf (control) Is DK_ComboBox) Then
                        LoadParameterFromBuffer_CB(control)
                    ElseIf (TypeOf (control) Is DK_ComboControl) Then
                        LoadParameterFromBuffer_CC(control)
                    ElseIf (TypeOf (control) Is DK_NumericUpDown) Then
                        LoadParameterFromBuffer_NC(control)
                    ElseIf (TypeOf (control) Is DK_ScreenSelection) Then
                        LoadParameterFromBuffer_USS(control)
                    ElseIf (TypeOf (control) Is DK_InputController410) Then
                        LoadParameterFromBuffer_IC(control)
                    ElseIf (TypeOf (control) Is DK_ScreenSelection_124) Then
                        LoadParameterFromBuffer_USS_124(control)
                    ElseIf (TypeOf (control) Is DK_AnalogOutputs_DK410) Then
                        LoadParameterFromBuffer_OC(control)
                    ElseIf (TypeOf (control) Is DK_CmbControlD410Alarms) Then
                        LoadParameterFromBuffer_CCD410Alarms(control)
                    ElseIf (TypeOf (control) Is DK_MaskedBoxControl) Then
                        LoadParameterFromBuffer_MK(control)

                    End If
                Next control

            ElseIf (operation = ParameterReadWriteOperation.Write) Then
                ' In this write pass all writes go to DK124_ConfigBuffer only; MBWrRegBuf changes
                ' only when ConvertParametersToInt runs afterwards.
                For Each control As Control In ParameterControlsList

                    Dim ctrlType As Type = control.GetType()

                    If (TypeOf (control) Is DK_IPSelectControl) Then
                        SaveParameterToBuffer_ISC(control)
                    ElseIf (TypeOf (control) Is DK_CheckBox) Then
                        SaveParameterToBuffer_CK(control)
                    ElseIf (TypeOf (control) Is DK_ComboBox) Then
                        SaveParameterToBuffer_CB(control)
                    ElseIf (TypeOf (control) Is DK_ComboControl) Then
                        SaveParameterToBuffer_CC(control)
                    ElseIf (TypeOf (control) Is DK_NumericUpDown) Then
                        SaveParameterToBuffer_NC(control)
                    ElseIf (TypeOf (control) Is DK_ScreenSelection) Then
                        SaveParameterToBuffer_USS(control)
                    ElseIf (TypeOf (control) Is DK_InputController410) Then
                        SaveParameterToBuffer_IC(control)
                    ElseIf (TypeOf (control) Is DK_ScreenSelection_124) Then
                        SaveParameterToBuffer_USS_124(control)
                    ElseIf (TypeOf (control) Is DK_AnalogOutputs_DK410) Then
                        SaveParameterToBuffer_OC(control)
                    ElseIf (TypeOf (control) Is DK_CmbControlD410Alarms) Then
                        SaveParameterToBuffer_CCD410Alarms(control)
                    ElseIf (TypeOf (control) Is DK_MaskedBoxControl) Then
                        SaveParameterFromBuffer_MK(control)
                    End If
                Next control

            End If
        Catch ex As Exception
            If (False) Then
                MessageBox.Show("frmGlobalMain_410/UpdateParametersGUIObjects() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Reads length characters starting at byte addr, swapping the two bytes of each 16-bit pair.
    ''' An even absolute index takes the byte after it, and an odd one takes the byte before it.
    ''' With addr = 10 and length 4, bytes 11, 10, 13 and 12 are read in that order. The array must
    ''' extend one byte past the last even index it reads.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim destArray(length - 1) As Char
        For ct = 0 To length - 1
            If (((addr + ct) Mod 2) = 0) Then
                destArray(ct) = ChrW(sourceArry(addr + ct + 1))
            Else
                destArray(ct) = ChrW(sourceArry(addr + ct - 1))
            End If
        Next

        Return destArray
    End Function
    ''' <summary>
    ''' Inverse of AlignReadChar: character ct goes to the swapped position inside its byte pair.
    ''' With addr = 10, the first two characters land at bytes 11 and 10. CByte throws for character
    ''' codes above 255.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry As Char(), ByVal addr As Integer, ByVal Length As Integer)

        For ct = 0 To Length - 1
            If (((addr + ct) Mod 2) = 0) Then
                sourceArry(addr + ct + 1) = CByte(AscW(charArry(ct)))
            Else
                sourceArry(addr + ct - 1) = CByte(AscW(charArry(ct)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads Length bytes in plain order, without a swap, and returns them as a String; a Length of
    ''' 0 returns an empty string.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim destStr As String = ""
        For ct = 0 To Length - 1
            destStr = destStr & ChrW(sourceArry(addr + ct))
        Next
        Return destStr
    End Function
    ''' <summary>
    ''' Unpacks each word of MBRdRegBuf into two buffer bytes, low byte first. Word 0x1234 at index
    ''' i gives 0x34 at byte 2i and 0x12 at byte 2i + 1. MBRdRegBuf must hold at least half as many
    ''' entries as the buffer has bytes.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim acc As Integer = 0
        Dim i As Integer

        For i = 0 To ((DK124_ConfigBuffer.Length / 2) - 1)

            DK124_ConfigBuffer(i * 2 + 1) = CByte(MBVariable.MBRdRegBuf(i) >> 8)
            DK124_ConfigBuffer(i * 2) = CByte(MBVariable.MBRdRegBuf(i) And 255)
            acc = i

        Next
    End Sub

    Private Sub ConvertParametersToByte_2()
        Dim acc As Integer = 0
        Dim i As Integer

    End Sub
    ''' <summary>
    ''' Packs the buffer back into MBWrRegBuf, the reverse of ConvertParametersToByte: bytes 0x34 at
    ''' 2i and 0x12 at 2i + 1 become word 0x1234. A round trip through both routines leaves the word
    ''' values unchanged.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        Dim i As Integer
        For i = 0 To ((DK124_ConfigBuffer.Length / 2) - 1)
            MBVariable.MBWrRegBuf(i) = (CUShort(CUShort(DK124_ConfigBuffer(((i * 2) + 1))) << 8)) Or (CUShort(DK124_ConfigBuffer(((i * 2)))))
        Next
    End Sub

    ''' <summary>
    ''' Copies RdReg element by element up to its upper bound, so WrReg must be at least as long as
    ''' RdReg. The two arrays stay separate objects.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        Dim i As Integer
        For i = 0 To (UBound(RdReg))

            WrReg(i) = RdReg(i)

        Next

    End Sub

    ''' <summary>
    ''' Changes dstVal in place through ByRef. With dstVal = 0x00F0, setting bit 2 gives 0x00F4, and
    ''' clearing bit 4 gives 0x00E0. Any setVal above zero counts as set.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim SetBITMask As UInt16 = 1 << Bit
        Dim ClearBITMask As UInt16 = CUShort(&HFFFF) Xor SetBITMask

        If (setVal > 0) Then
            dstVal = dstVal Or SetBITMask
        Else
            dstVal = dstVal And ClearBITMask
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when bit Bit of srcVal is set and 0 otherwise; for example, 0x0008 with Bit = 3
    ''' returns 1.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim temp As Integer = 0

        Dim SetBITMask As UInt16 = 1 << Bit
        Dim ClearBITMask As UInt16 = CUShort(&HFFFF) Xor SetBITMask

        If ((srcVal And SetBITMask) > 0) Then
            temp = 1
        End If
        Return temp
    End Function

    ''' <summary>
    ''' Maps the exact strings "_BIT0d" through "_BIT15d" to bit numbers 0 to 15. Matching is on the
    ''' whole string, so any other text, including a longer string that contains one of these,
    ''' returns -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim bitNumber As Integer = -1
        Select Case str
            Case "_BIT0d"
                bitNumber = 0
            Case "_BIT1d"
                bitNumber = 1
            Case "_BIT2d"
                bitNumber = 2
            Case "_BIT3d"
                bitNumber = 3
            Case "_BIT4d"
                bitNumber = 4
            Case "_BIT5d"
                bitNumber = 5
            Case "_BIT6d"
                bitNumber = 6
            Case "_BIT7d"
                bitNumber = 7
            Case "_BIT8d"
                bitNumber = 8
            Case "_BIT9d"
                bitNumber = 9
            Case "_BIT10d"
                bitNumber = 10
            Case "_BIT11d"
                bitNumber = 11
            Case "_BIT12d"
                bitNumber = 12
            Case "_BIT13d"
                bitNumber = 13
            Case "_BIT14d"
                bitNumber = 14
            Case "_BIT15d"
                bitNumber = 15
            Case Else
                bitNumber = -1
        End Select
        Return bitNumber
    End Function

End Class
End Namespace
