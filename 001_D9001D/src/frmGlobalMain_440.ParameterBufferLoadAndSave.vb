' Moves parameter values between the form's input controls and the shared byte array
' DK411_ConfigBuffer. Each LoadParameterFromBuffer_ routine decodes bytes into one kind of
' control, and each SaveParameterToBuffer_ routine encodes that kind of control's value back into
' the same bytes. Both sides find a control's data the same way: they scan DT_ParameterControls
' for rows whose column 7 holds the control name, then turn the column 1 Modbus address into a
' byte index by subtracting MBRegAddr_DKM440.OffsetForModbusAddr. Multi-byte numbers written here
' are stored low byte first. Bit-flag saves change one bit of a word that is already in the
' buffer, so the buffer should hold loaded data before they run.
Imports System.IO.Ports

Imports System.Xml.Serialization

Imports DK_MultiControls
Imports D9001D.Module_DKM_411


Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits Form

    ''' <summary>
    ''' Loads a 16-bit configuration word and, when the control has an input string selected, a
    ''' 22-character user string read from a separate string table.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)

        ' This implicit conversion throws InvalidCastException if the control is not a
        ' DK_InputController411, so the caller must route only matching controls here.
        Dim e As DK_InputController411 = control
        Dim InputArr() As String
        Dim row As DataRow
        Dim input_idx As Integer
        Dim param_addr_IC As Integer
        Dim ByteArrayOffset As Integer

        Dim LSB_val, MSB_val As UShort
        Dim ValUShort As UShort

        ' The loop does not stop at the first match, so every row naming this control is applied
        ' and the last duplicate row decides the control's value.
        For Each row In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                ' Column 0 is comma-separated and its second item names the string-table
                ' parameter; a value without a comma makes InputArr(1) throw
                ' IndexOutOfRangeException.
                InputArr = row(0).ToString().Split(",")
                ByteArrayOffset = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ' Subtracting 57856 turns the parameter address into an index into
                ' DK411_ConfigBuffer, and SaveParameterToBuffer_IC uses the same constant, so both
                ' sides reach the same bytes.
                param_addr_IC = GetParameterAddress(InputArr(1)) - 57856
                ' The low byte comes first: 0x34 at the offset and 0x12 after it give 0x0034 Or
                ' 0x1200 = 0x1234, which is 4660.
                LSB_val = Convert.ToUInt16(DK411_ConfigBuffer(ByteArrayOffset))
                MSB_val = Convert.ToUInt16(DK411_ConfigBuffer(ByteArrayOffset + 1)) << 8
                ValUShort = LSB_val Or MSB_val

                e.ReadParamterConfigValue = ValUShort

                ' A value of -1 means no user string is selected; 0 or more picks one 22-byte
                ' slot.
                input_idx = e.IsInputStringSelected
                If input_idx > -1 Then
                    ' Slots are 22 bytes apart, so index 2 starts 44 bytes past the table start.
                    param_addr_IC = param_addr_IC + input_idx * 22
                    Dim tmpChars(21) As Char
                    For k As Integer = 0 To 21
                        ' Each byte becomes one character code from 0 to 255, and any padding
                        ' bytes stay in the 22-character array.
                        tmpChars(k) = ChrW(DK411_ConfigBuffer(param_addr_IC + k))
                    Next
                    e.GetUserString = tmpChars
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads 48 one-byte screen entries into an Integer array for the screen selection control.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)

        Dim e As DK_ScreenSelection = control

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim CustomScreenArr(47) As Integer
                Dim ib As New Integer
                ' The byte at ByteArrayOffset itself is skipped, and the 48 entries start one byte
                ' past it, the same place SaveParameterToBuffer_USS writes them.
                For i = ByteArrayOffset + 1 To ByteArrayOffset + 1 + 47
                    CustomScreenArr(ib) = CInt(DK411_ConfigBuffer(i))
                    ib += 1
                Next
                e.ReadParameterValue2 = CustomScreenArr
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the four bytes at the offset into the control in buffer order, with no byte swapping.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)

        Dim e As DK_IPSelectControl = control

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim FirstByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim ByteArr(3) As Byte

                ByteArr(0) = DK411_ConfigBuffer(FirstByteArrayOffset)
                ByteArr(1) = DK411_ConfigBuffer(FirstByteArrayOffset + 1)
                ByteArr(2) = DK411_ConfigBuffer(FirstByteArrayOffset + 2)
                ByteArr(3) = DK411_ConfigBuffer(FirstByteArrayOffset + 3)

                e.ByteValue = ByteArr
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads a plain 16-bit value made from the two bytes at the offset.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)

        Dim e As DK_ComboControl3 = control
        Dim ValInt As Integer

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ' bytesToInt gets the byte at the offset first and the following byte second, the
                ' order in which SaveParameterToBuffer_CC writes IntToByte's first two bytes.
                ValInt = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))

                e.ReadValue = ValInt
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works like LoadParameterFromBuffer_CC, but passes the decoded value through
    ''' FixInconsistentCC3Params in Read mode and checks it against the control's limits before
    ''' showing it.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)

        Dim e As DK_ComboControl3 = control
        Dim ValInt As Integer = 0
        Try
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = e.Name Then
                    Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                    ValInt = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))

                    ValInt = FixInconsistentCC3Params(e, ValInt, ParameterReadWriteOperation.Read)

                    ' An out-of-range value is replaced by the column 10 value and the raw value
                    ' is reported. For example, with LowLimit 0, HighLimit 10 and a decoded 12,
                    ' the control shows column 10 and the message reads "Value = 12".
                    If ValInt < e.LowLimit Or ValInt > e.HighLimit Then
                        e.ReadValue = CInt(row(10))
                        MessageBox.Show("frmGlobalMain_440/LoadParameterFromBuffer_CC3() -->" & vbCrLf _
                                        & "Out Of Range" & vbCrLf _
                                        & e.Name & vbCrLf _
                                        & "Value = " & ValInt.ToString())
                    Else
                        e.ReadValue = ValInt
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_440/LoadParameterFromBuffer_CC3() -->" & vbCrLf _
                            & ex.Message & vbCrLf _
                            & e.Name & vbCrLf _
                            & ValInt.ToString(), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a 32-bit floating-point value built from two consecutive 16-bit words.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC440(ByVal control As Control)

        Dim e As DK_ComboControl440 = control
        Dim Convert_LSB, Convert_MSB As Int32
        Dim Convert_LSB_val As Single
        Convert_LSB = 0
        Convert_MSB = 0
        Convert_LSB_val = 0
        Try
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = e.Name Then
                    Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                    Convert_LSB = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                    ' The word at the offset is passed as the low half and the word two bytes
                    ' later as the high half to Convert_MBUint32FloatLittleEndian.
                    Convert_MSB = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset + 2), DK411_ConfigBuffer(ByteArrayOffset + 3))

                    Convert_LSB_val = Convert_MBUint32FloatLittleEndian(Convert_LSB, Convert_MSB)
                    ' The range check is done on the Single, and the fallback from column 10 is
                    ' converted with CInt.
                    If Convert_LSB_val < e.LowLimit Or Convert_LSB_val > e.HighLimit Then
                        e.ReadValue = CInt(row(10))
                        MessageBox.Show("frmGlobalMain_440/LoadParameterFromBuffer_CC440() -->" & vbCrLf _
                                        & "Out Of Range" & vbCrLf _
                                        & e.Name & vbCrLf _
                                        & "Value = " & Convert_LSB_val.ToString())
                    Else
                        e.ReadValue = Convert_LSB_val
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_440/LoadParameterFromBuffer_CC440() -->" & vbCrLf _
                            & ex.Message & vbCrLf _
                            & e.Name & vbCrLf _
                            & Convert_LSB_val.ToString(), MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads a plain 16-bit value; exceptions are shown in a message box instead of reaching the
    ''' caller.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)

        Dim e As DK_NumericUpDown = control
        Dim ValInt As Integer
        Try

            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = e.Name Then
                    Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                    ValInt = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                    e.ReadValue = ValInt
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_440/LoadParameterFromBuffer_NC() -->" & vbCrLf _
                            & ex.Message & vbCrLf _
                            & e.Name, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Loads either one bit of a 16-bit word or the whole word, depending on the type text in
    ''' column 2.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)

        Dim e As DK_CheckBox = control
        Dim ValInt As Integer

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr

                ' A type code containing "BIT" means the checkbox is one bit of a shared word, and
                ' GetBitValue takes the bit number from that code.
                If row(2).ToString().Contains("BIT") Then
                    Dim Bit As Integer = GetBitValue(row(2))
                    Dim MB_ValUshort As UShort = BytesToUshort(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                    ValInt = GetBitParameterValue(MB_ValUshort, Bit)
                    e.ParameterValue = ValInt

                Else
                    ' Otherwise the checkbox value is the whole two-byte word.
                    ValInt = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                    e.ParameterValue = ValInt

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads a 16-bit value into a combo box and warns when the control rejects it.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)

        Dim e As DK_ComboBox = control
        Dim ValInt As Integer
        Dim ParamName As String

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ValInt = bytesToInt(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                ' Only the assignment is guarded, so a value the combo box refuses shows a warning
                ' naming the column 4 parameter in upper case, and the loop goes on.
                Try
                    e.ReadValue = ValInt
                Catch ex As Exception
                    ParamName = row(4)
                    ParamName = ParamName.ToUpperInvariant()
                    MessageBox.Show("Undefined Parameter Value: " & ParamName, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads fixed-length character text into a masked box.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)

        Dim e As DK_MaskedBoxControl = control
        Dim ConfigBuffer() As Byte
        Dim CharsOut As String

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ReDim ConfigBuffer(CInt(row(9)) - 1)
                ' Only rows whose type contains "_BX_CHAR" are loaded; any other type leaves the
                ' control untouched.
                If row(2).ToString().Contains("_BX_CHAR") Then
                    CharsOut = ""
                    ' Column 9 gives how many characters GetCharArrayFromBuffer reads starting at
                    ' the offset.
                    CharsOut = GetCharArrayFromBuffer(DK411_ConfigBuffer, ByteArrayOffset, row(9))
                    e.ReadValue = CharsOut
                End If
            End If
        Next

    End Sub

    'SaveParameterToBuffer_IC() is a generic function to handle Create the byte[] modbus buffer for write
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)

        ' Writes the configuration word and, if one is selected, the user string back to the same
        ' places LoadParameterFromBuffer_IC reads from.
        Dim e As DK_InputController411 = control
        Dim InputArr() As String
        Dim row As DataRow
        Dim input_idx As Integer
        Dim param_addr_IC As Integer
        Dim ByteArrayOffset As Integer

        Dim LSB_val, MSB_val As Byte
        Dim ValUShort As UShort

        For Each row In DT_ParameterControls.Rows
            If row(7) = control.Name Then

                InputArr = row(0).ToString().Split(",")
                ByteArrayOffset = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                param_addr_IC = GetParameterAddress(InputArr(1)) - 57856

                ValUShort = e.ReadParamterConfigValue
                ' The word is split low byte first: 0x1234 puts 0x34 at the offset and 0x12 after
                ' it, the order the load routine joins them in.
                LSB_val = CByte(ValUShort And &HFF)
                MSB_val = CByte((ValUShort >> 8) And &HFF)
                DK411_ConfigBuffer(ByteArrayOffset) = LSB_val
                DK411_ConfigBuffer(ByteArrayOffset + 1) = MSB_val

                input_idx = e.IsInputStringSelected
                If input_idx > -1 Then
                    param_addr_IC = param_addr_IC + input_idx * 22
                    ' The character count comes from the control, not a fixed 22, and slot bytes
                    ' past the array's length keep their earlier buffer contents.
                    Dim tmpChars() As Char = e.GetUserString()
                    For k As Integer = 0 To tmpChars.Length - 1
                        ' CByte throws OverflowException for any character above 255.
                        DK411_ConfigBuffer(param_addr_IC + k) = CByte(AscW(tmpChars(k)))
                    Next
                End If

            End If
        Next

    End Sub

    'SaveParameterToBuffer_USS() is a generic function to handle Create the byte[] modbus buffer for write
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)

        ' Writes 48 screen entries one byte each, starting one byte past the row's offset, to
        ' match the load layout.
        Dim e As DK_ScreenSelection = control
        Dim customscreen_arr() As Integer
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim ByteArrayOffset As Integer
                ByteArrayOffset = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr

                customscreen_arr = e.ReadParameterValue2
                For i As Integer = 0 To 47
                    ' customscreen_arr needs at least 48 elements, and each value must be 0 to 255
                    ' or CByte throws OverflowException.
                    DK411_ConfigBuffer(ByteArrayOffset + 1 + i) = CByte(customscreen_arr(i))
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the control value as two bytes at the offset.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)

        Dim e As DK_ComboControl3 = control

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                ' Only the first two bytes of IntToByte's result are stored.
                Dim ByteArr() As Byte = IntToByte(e.ReadValue)
                DK411_ConfigBuffer(ByteArrayOffset) = ByteArr(0)
                DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArr(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Works like SaveParameterToBuffer_CC, but first maps the value through
    ''' FixInconsistentCC3Params in Write mode, the counterpart of the Read mode used on load.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)

        Dim e As DK_ComboControl3 = control

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim ParameterValue As Integer = e.ReadValue
                ParameterValue = FixInconsistentCC3Params(e, ParameterValue, ParameterReadWriteOperation.Write)
                Dim ByteArr() As Byte = IntToByte(ParameterValue)
                DK411_ConfigBuffer(ByteArrayOffset) = ByteArr(0)
                DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArr(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the control value as a 4-byte Single.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC440(ByVal control As Control)

        Dim e As DK_ComboControl440 = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim Convert_FloatVal As Single = Convert.ToSingle(e.ReadValue)
                ' BitConverter.GetBytes returns the platform's byte order, which is little-endian
                ' on the usual .NET platforms, so byte 0 is the lowest byte of the float.
                Dim FloatByte As Byte() = BitConverter.GetBytes(Convert_FloatVal)
                DK411_ConfigBuffer(ByteArrayOffset) = FloatByte(0)
                DK411_ConfigBuffer(ByteArrayOffset + 1) = FloatByte(1)
                DK411_ConfigBuffer(ByteArrayOffset + 2) = FloatByte(2)
                DK411_ConfigBuffer(ByteArrayOffset + 3) = FloatByte(3)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the control's bytes to the offset in order; ByteValue must hold at least four bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)

        Dim e As DK_IPSelectControl = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim ByteArray() As Byte = e.ByteValue
                DK411_ConfigBuffer(ByteArrayOffset) = ByteArray(0)
                DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArray(1)
                DK411_ConfigBuffer(ByteArrayOffset + 2) = ByteArray(2)
                DK411_ConfigBuffer(ByteArrayOffset + 3) = ByteArray(3)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the numeric value as two bytes at the offset.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)

        Dim e As DK_NumericUpDown = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr
                Dim ByteArr() As Byte = IntToByte(e.ReadValue)
                DK411_ConfigBuffer(ByteArrayOffset) = ByteArr(0)
                DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArr(1)
            End If
        Next

    End Sub

    'SaveParameterToBuffer() is a generic function to handle Create the byte[] modbus buffer for write
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)

        ' Writes either one bit of a shared 16-bit word or the whole word, mirroring
        ' LoadParameterFromBuffer_CK.
        Dim e As DK_CheckBox = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = e.Name Then
                Dim ByteArrayOffset As Integer = row(1) - MBRegAddr_DKM440.OffsetForModbusAddr

                If row(2).ToString().Contains("BIT") Then
                    Dim Bit As Integer = GetBitValue(row(2))
                    Dim bit_flag As Integer = e.ParameterValue
                    ' The current word is read back from the buffer first, so the other bits in it
                    ' keep their loaded values when the changed word is written.
                    Dim MB_ValUshort As UShort = BytesToUshort(DK411_ConfigBuffer(ByteArrayOffset), DK411_ConfigBuffer(ByteArrayOffset + 1))
                    ' SetClearBIT applies the checkbox flag to bit number Bit of the word, and the
                    ' result is written back low byte first.
                    SetClearBIT(MB_ValUshort, bit_flag, Bit)
                    Dim ByteArr() As Byte = IntToByte(MB_ValUshort)
                    DK411_ConfigBuffer(ByteArrayOffset) = ByteArr(0)
                    DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArr(1)

                Else
                    ' Without "BIT" in the type, the whole checkbox value replaces both bytes.
                    Dim ByteArr() As Byte = IntToByte(e.ParameterValue)
                    DK411_ConfigBuffer(ByteArrayOffset) = ByteArr(0)
                    DK411_ConfigBuffer(ByteArrayOffset + 1) = ByteArr(1)

                End If
            End If
        Next

    End Sub

End Class
End Namespace
