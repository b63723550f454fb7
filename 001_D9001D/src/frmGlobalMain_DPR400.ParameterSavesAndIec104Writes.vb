' Moves configuration parameters between the form's controls and the byte array
' DK411_ConfigBuffer, and fills the IEC 60870-5-104 controls from that array.
' UpdateParametersGUIObjects walks ParameterControlsList and sends each control to a method chosen
' by its type: a save method on Write, a load method on Read. Each save method scans
' DT_ParameterControls for rows whose column 7 equals the control's name and takes the start
' address from column 1. It then writes the control's value there, often merging a bit field into
' the 16-bit word already in the buffer, so untouched bits come from whatever the buffer held
' before the Write. SetIEC104 reads fixed addresses in the same buffer into NumericUpDown and
' ComboBox values, and shows errors only when DEBUG_INFO_GPOpMode is set.
Imports DK_MultiControls
Imports DT_Logo
Imports System.IO.Ports
Imports DK411_EXTERNAL_ACTIONS

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

    '/////////////////////////////////////SI DD411 //////////////////////////////////////////
#Region "MODBUS V.3.03.36, IEC60870-5-101 V.2.3.22, IEC60870-5-104 V.2.3.25 Variables"

    'Variables 
#End Region

#Region "MODBUS V.3.03.36, IEC60870-5-101 V.2.3.22, IEC60870-5-104 V.2.3.25 Methods"

    ''' <summary>
    ''' Copies 48 values from the screen-selection control into the buffer, starting one byte past
    ''' the row's address, so StartAddress itself is left unchanged. ReadParameterValue2 must return
    ''' at least 48 elements. Example: an address of 100 gives writes to positions 101 through 148.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim StartAddress As Integer

        Dim RowParameter As DataRow
        ' Every row whose column 7 holds this name is written, since the loop does not stop at the
        ' first match.
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = control.Name Then
                Dim ScreenSelection() As Integer

                StartAddress = RowParameter(1)

                ScreenSelection = ControlType.ReadParameterValue2

                For i As Integer = 0 To 47
                    DK411_ConfigBuffer(StartAddress + 1 + i) = ScreenSelection(i)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a combo control's value into the two-byte word at the row's address. Column 2 picks a
    ''' bit field to merge into the stored word. Otherwise, address 2070 gets the value divided by
    ''' ten and any other row has the whole word replaced. The branches are tested in order, so a
    ''' row at 2070 with one of the three bit specs takes the bit-field branch.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte
                Dim UshortBuffer() As UShort = {0, 0}

                StartAddress = RowParameter(1)


                ' The bit-spec strings are compared exactly, so any spelling or spacing difference
                ' in column 2 falls through to the later branches.
                If RowParameter(2).ToString = "_BIT0d,_BIT5d" Then
                    Dim value As UShort
                    Dim TempValue As UShort
                    Dim Readreg As UShort

                    value = ControlType.ReadValue
                    ' The merge below uses the result of InversePulseMeasure, not the raw control
                    ' value.
                    value = InversePulseMeasure(value)

                    ' The stored word is read from the same two bytes that are written back, so
                    ' the bits outside the field survive the update.
                    Readreg = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' Keeps bits 6 to 15 of the stored word and replaces the low six bits with
                    ' the converted value, which must stay below 64. For example, a stored &HABCD
                    ' becomes &HABC0, and merging a value of 5 gives &HABC5.
                    TempValue = (CUShort(Readreg >> 6)) << 6
                    value = TempValue Or value
                    ByteBuffer = IntToByte(value)

                    ' Byte 0 from IntToByte goes to StartAddress and byte 1 to the next address,
                    ' the same pair BytesToUshort read from.
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                ElseIf RowParameter(2).ToString = "_BIT6d,_BIT9d" Then
                    Dim value As UShort
                    Dim TempValue As UShort
                    Dim Readreg As UShort

                    value = ControlType.ReadValue

                    ' The value is placed in bits 6 to 9 and must be 0 to 15. A larger value
                    ' spills into bits 10 and up, which the mask on the following lines does not
                    ' clear.
                    TempValue = value << 6

                    Readreg = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' &HFC3F clears bits 6 to 9 and keeps the rest. Example: a stored &HFFFF
                    ' becomes &HFC3F, and merging a value of 5 (shifted to &H0140) gives &HFD7F.
                    Readreg = Readreg And &HFC3F
                    Readreg = (CUShort(Readreg)) Or CUShort(TempValue)

                    ByteBuffer = IntToByte(Readreg)
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
                ElseIf RowParameter(2).ToString = "_BIT10d,_BIT14d" Then
                    Dim value As UShort
                    Dim temValue As UShort
                    Dim Readreg As UShort

                    value = ControlType.ReadValue


                    Readreg = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' Shifting a UShort left and then right by six drops the top six bits, so only
                    ' bits 0 to 9 survive. Bits 10 to 15 are replaced by the value shifted to bit
                    ' 10, which must be 0 to 63. Example: a stored &HFFFF becomes &H03FF, a value
                    ' of 3 becomes &H0C00, and the result is &H0FFF.
                    Readreg = Readreg << 6
                    Readreg = Readreg >> 6
                    temValue = value << 10
                    Readreg = (CUShort(temValue)) Or CUShort(Readreg)
                    ByteBuffer = IntToByte(Readreg)
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                ElseIf RowParameter(1).ToString = "2070" Then
                    Dim ValueArray() As Byte
                    ' CInt rounds halves to the even integer, so a control value of 125 stores 12
                    ' and a value of 135 stores 14.
                    ValueArray = IntToByte(CInt(ControlType.ReadValue / 10.0))

                    DK411_ConfigBuffer(StartAddress) = ValueArray(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ValueArray(1)
                Else
                    ' For all other rows the control value replaces the whole word, with no bits
                    ' kept from the buffer.
                    ByteBuffer = IntToByte(ControlType.ReadValue)
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
                End If


            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes the control's value over the whole two-byte word at the row's address, with no bit
    ''' merging, for each row whose column 7 matches the control's name.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC2(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_ComboControl2 = CType(control, DK_MultiControls.DK_ComboControl2)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte

                StartAddress = RowParameter(1)

                ByteBuffer = IntToByte(ControlType.ReadValue)
                DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Copies four bytes from the IP-selection control's ByteValue into four consecutive buffer
    ''' positions starting at the row's address. ByteValue must have at least four elements, or
    ''' indexing it throws.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = control.Name Then
                Dim StartAddress As Integer
                Dim UShortBuffer() As Byte

                StartAddress = RowParameter(1)

                UShortBuffer = ControlType.ByteValue

                DK411_ConfigBuffer(StartAddress) = UShortBuffer(0)
                DK411_ConfigBuffer(StartAddress + 1) = UShortBuffer(1)
                DK411_ConfigBuffer(StartAddress + 2) = UShortBuffer(2)
                DK411_ConfigBuffer(StartAddress + 3) = UShortBuffer(3)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes ReadValue of the numeric control over the whole two-byte word at each matching row's
    ''' address, like the CC2 path.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_NumericUpDown = CType(control, DK_MultiControls.DK_NumericUpDown)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte

                StartAddress = RowParameter(1)

                ByteBuffer = IntToByte(ControlType.ReadValue)
                DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes a check box either as one bit inside the stored word or as a whole word, chosen by
    ''' whether column 2 contains the text BIT. Contains is case-sensitive, so lowercase text takes
    ''' the whole-word path.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_CheckBox = CType(control, DK_MultiControls.DK_CheckBox)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer

                StartAddress = RowParameter(1)


                If RowParameter(2).ToString.Contains("BIT") Then
                    Dim bit As Integer
                    Dim Value As Integer
                    Dim ByteBuffer() As Byte
                    Dim DataBuffer As UShort
                    ' GetBitValue turns the column 2 text into a bit number, and SetClearBIT
                    ' applies the check box's ParameterValue to that bit of DataBuffer. The bytes
                    ' written back are whatever DataBuffer holds after that call.
                    bit = GetBitValue(RowParameter(2))
                    Value = ControlType.ParameterValue

                    ' The current word is read first, so bits other than the selected one are
                    ' written back as they were.
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))

                    SetClearBIT(DataBuffer, Value, bit)

                    ByteBuffer = IntToByte(DataBuffer)
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                Else
                    Dim ByteBuffer() As Byte
                    ' Without a bit spec, ParameterValue replaces the whole word.
                    ByteBuffer = IntToByte(ControlType.ParameterValue)
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                End If


            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes a combo box value into the row's word. When column 3 is BIT, the value is merged into
    ''' the bit field named by column 2; otherwise it replaces the whole word.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte

                StartAddress = RowParameter(1)

                ' ByteBuffer is filled before the branches, but only the final Else writes it;
                ' every bit-field branch rebuilds ByteBuffer from its merged word.
                ByteBuffer = IntToByte(ControlType.ReadValue)

                If RowParameter(3).ToString = "BIT" And RowParameter(2).ToString = "_BIT13d,_BIT14d,_BIT15d" Then
                    Dim TempValue As UShort
                    Dim DataBuffer As UShort

                    TempValue = ControlType.ReadValue
                    ' The value lands in bits 13 to 15 and must be 0 to 7, since the shift drops
                    ' anything higher. The stored word keeps bits 0 to 12.
                    TempValue = TempValue << 13
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))

                    ' Shifting left and then right by three drops bits 13 to 15 and keeps bits 0
                    ' to 12. Example: a stored &HFFFF becomes &H1FFF, a value of 5 becomes &HA000,
                    ' and the merged word is &HBFFF.
                    DataBuffer = DataBuffer << 3
                    DataBuffer = DataBuffer >> 3
                    TempValue = DataBuffer Or TempValue
                    ByteBuffer = IntToByte(TempValue)

                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                ElseIf RowParameter(3).ToString = "BIT" And RowParameter(2).ToString = "_BIT12d" Then
                    Dim TempValue As UShort
                    Dim DataBuffer As UShort

                    TempValue = ControlType.ReadValue
                    ' The value lands at bit 12 and should be 0 or 1. A larger value reaches bits
                    ' 13 and up, which are kept from the stored word and combined with it by Or.
                    TempValue = TempValue << 12
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' Shifting right and then left by 13 keeps only bits 13 to 15, so bits 0 to 12
                    ' are all cleared before the value is added. Example: a stored &HFFFF becomes
                    ' &HE000, a value of 1 gives &H1000, and the result is &HF000.
                    DataBuffer = DataBuffer >> 13
                    DataBuffer = DataBuffer << 13
                    DataBuffer = DataBuffer Or TempValue
                    ByteBuffer = IntToByte(DataBuffer)

                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                ElseIf RowParameter(3).ToString = "BIT" And RowParameter(2).ToString = "_BIT8d,_BIT9d" Then
                    Dim TempValue As UShort
                    Dim DataBuffer As UShort

                    TempValue = ControlType.ReadValue
                    TempValue = TempValue << 8
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' Shifting by ten keeps bits 10 to 15 and clears bits 0 to 9, so bits 0 to 7
                    ' end up zero along with the field. Example: a stored &HFFFF becomes &HFC00,
                    ' and a value of 2 shifted to &H0200 gives &HFE00.
                    DataBuffer = DataBuffer >> 10
                    DataBuffer = DataBuffer << 10
                    DataBuffer = DataBuffer Or TempValue
                    ByteBuffer = IntToByte(DataBuffer)

                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                ElseIf RowParameter(3).ToString = "BIT" And RowParameter(2).ToString = "_BIT0d,_BIT1d,_BIT2d,_BIT3d,_BIT4d,_BIT5d,_BIT6d" Then
                    Dim TempValue As UShort
                    Dim DataBuffer As UShort

                    TempValue = ControlType.ReadValue
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' Keeps the high byte and clears the low byte, then places the value in the
                    ' low byte unshifted, so it must be 0 to 255 to leave the high byte as it was.
                    ' Example: a stored &H12FF becomes &H1200, and a value of &H45 gives &H1245.
                    DataBuffer = DataBuffer >> 8
                    DataBuffer = DataBuffer << 8
                    DataBuffer = DataBuffer Or TempValue
                    ByteBuffer = IntToByte(DataBuffer)

                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
                ElseIf RowParameter(2).ToString = "_BIT15d__" Then
                    Dim TempValue As UShort
                    Dim DataBuffer As UShort

                    TempValue = ControlType.ReadValue
                    ' Only the lowest bit of the value survives the shift to bit 15, so 0 clears
                    ' the bit and any odd value sets it.
                    TempValue = TempValue << 15
                    DataBuffer = BytesToUshort(DK411_ConfigBuffer(StartAddress), DK411_ConfigBuffer(StartAddress + 1))
                    ' &H7FFF clears bit 15 and keeps bits 0 to 14. Example: a stored &HFFFF with a
                    ' value of 0 becomes &H7FFF, and with a value of 1 it stays &HFFFF.
                    DataBuffer = DataBuffer And &H7FFF
                    DataBuffer = DataBuffer Or TempValue
                    ByteBuffer = IntToByte(DataBuffer)

                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

                Else
                    ' A row whose spec matches none of the cases above, including any row whose
                    ' column 3 is not BIT, has its whole word replaced.
                    DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                    DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes the standard combo box's ReadValue over the whole two-byte word at each matching
    ''' row's address.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB_STD(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_ComboBox_Std = CType(control, DK_MultiControls.DK_ComboBox_Std)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte

                StartAddress = RowParameter(1)

                ByteBuffer = IntToByte(ControlType.ReadValue)
                DK411_ConfigBuffer(StartAddress) = ByteBuffer(0)
                DK411_ConfigBuffer(StartAddress + 1) = ByteBuffer(1)

            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes the masked box's text into the buffer at one character per byte, but only for rows
    ''' whose column 2 contains _BX_CHAR; other matching rows are left untouched. Column 13 picks a
    ''' fixed width of 22 for input labels and 15 for output labels, padded with spaces. Any other
    ''' group uses the column 9 length, padded with dashes.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim ControlType As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)

        Dim RowParameter As DataRow
        For Each RowParameter In DT_ParameterControls.Rows
            If RowParameter(7) = ControlType.Name Then
                Dim StartAddress As Integer
                Dim ByteBuffer() As Byte

                StartAddress = RowParameter(1)
                ' ByteBuffer serves only as a sized array; its Length, taken from column 9, sets
                ' how many bytes the general case writes.
                ReDim ByteBuffer(RowParameter(9) - 1)

                If RowParameter(2).ToString.Contains("_BX_CHAR") Then
                    If RowParameter(13).ToString = "GrpBx_Input_Labels" Then

                        Dim TempArrayChar(22) As Char
                        ' The array returned by ReadValue replaces the one just declared, so its
                        ' real length comes from the control, and text longer than 22 characters
                        ' is cut at 22.
                        TempArrayChar = ControlType.ReadValue
                        Dim ArrayChar(22) As Char

                        For i As Integer = 0 To 21 ' In This Individual case the Long of each String is twenty two characters divided in pairs because each string is Byte Format
                            If i <= (TempArrayChar.Length - 1) Then
                                ArrayChar(i) = TempArrayChar(i)
                                ' AscW gives the UTF-16 code, and that code is stored in a byte,
                                ' so a character above 255 keeps only its low byte.
                                DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i)) And 255
                            Else
                                ' Positions past the end of the text are filled with spaces, so a
                                ' shorter label overwrites all 22 bytes of an older, longer one.
                                ArrayChar(i) = " "c
                                DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i))
                            End If
                        Next
                    Else
                        If RowParameter(13).ToString = "GrpBx_Output_Labels" Then
                            Dim TempArrayChar(15) As Char
                            ' As with input labels, the control's array replaces the declared one.
                            ' Text past 15 characters is dropped, and shorter text is padded with
                            ' spaces up to 15 bytes.
                            TempArrayChar = ControlType.ReadValue
                            Dim ArrayChar(15) As Char

                            For i As Integer = 0 To 14 ' In This Individual case the Long of each String is Fifteen characters divided in pairs because each string is Byte Format
                                If i <= (TempArrayChar.Length - 1) Then
                                    ArrayChar(i) = TempArrayChar(i)
                                    DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i)) And 255
                                Else
                                    ArrayChar(i) = " "c
                                    DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i))
                                End If
                            Next

                        Else
                            Dim Value As String = ControlType.ReadValue

                            ' ArrayChar has exactly the column 9 length, so the text must not be
                            ' longer than that, or the first loop runs past its end and throws.
                            Dim ArrayChar(ByteBuffer.Length - 1) As Char

                            For i As Integer = 0 To Value.Length - 1
                                ArrayChar(i) = Value(i)
                                DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i)) And 255
                            Next

                            ' Fills the rest of the field with dashes. Example: with a column 9
                            ' length of 6 and the text AB, the bytes are the codes of A, B and
                            ' four dashes; text of exactly six characters gets no dashes.
                            For i As Integer = Value.Length To ByteBuffer.Length - 1
                                ArrayChar(i) = "-"c
                                DK411_ConfigBuffer(StartAddress + i) = AscW(ArrayChar(i))
                            Next
                        End If
                    End If
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Moves every control in ParameterControlsList between screen and buffer. Read fills the
    ''' controls through the LoadParameterFromBuffer methods, and Write fills the buffer through the
    ''' save methods. The type tests run in order and only the first match runs. Controls of other
    ''' types are skipped, and any other operation value does nothing.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            Dim i As Integer

            For Each ControlObject As Control In ParameterControlsList
                Dim ControlType As System.Type = ControlObject.GetType

                If TypeOf (ControlObject) Is DK_MultiControls.DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(ControlObject)

                ElseIf TypeOf (ControlObject) Is DK_MultiControls.DK_CheckBox Then
                    LoadParameterFromBuffer_CK(ControlObject)

                ElseIf TypeOf (ControlObject) Is DK_MultiControls.DK_ComboBox Then
                    LoadParameterFromBuffer_CB(ControlObject)

                ElseIf TypeOf (ControlObject) Is DK_MultiControls.DK_ComboBox_Std Then
                    LoadParameterFromBuffer_CB_STD(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboControl Then
                    LoadParameterFromBuffer_CC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_InputController411 Then
                    LoadParameterFromBuffer_IC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboControl2 Then
                    LoadParameterFromBuffer_CC2(ControlObject)

                End If

                i = 0
            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            Dim i As Integer

            ' The type order matches the Read branch, so each control type is loaded and saved by
            ' paired methods.
            For Each ControlObject As Control In ParameterControlsList
                Dim ControlType = ControlObject.GetType

                If TypeOf ControlObject Is DK_MultiControls.DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_CheckBox Then
                    SaveParameterToBuffer_CK(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboBox Then
                    SaveParameterToBuffer_CB(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboBox_Std Then
                    SaveParameterToBuffer_CB_STD(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboControl Then
                    SaveParameterToBuffer_CC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_MaskedBoxControl Then
                    ' SaveParameterFromBuffer_MK writes the masked box's text into the buffer,
                    ' like the other save methods in this branch.
                    SaveParameterFromBuffer_MK(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_InputController411 Then
                    SaveParameterToBuffer_IC(ControlObject)

                ElseIf TypeOf ControlObject Is DK_MultiControls.DK_ComboControl2 Then
                    SaveParameterToBuffer_CC2(ControlObject)

                End If

                i = 0
            Next
        End If
    End Sub

    '/////////////////////////////////////////////IEC-60870-5-104////////////////////////////////////////
    Private Sub SetIEC104()
        ' Fills the IEC 60870-5-104 tabs from DK411_ConfigBuffer in a fixed order. An exception
        ' that reaches this Try skips the calls after it, and the error box appears only when
        ' DEBUG_INFO_GPOpMode is True; otherwise the failure passes silently.
        Try
            'Parameter which contain all rows for measurement groupbox starts at the address 4740
            'Each row contains 10 bytes:2 bytes for voltage scale,2 bytes for 24 ph angle,2 bytes for ct scale,2 bytes for rms current scale
            '1 byte for  actual voltage,2_bit for actual current phase,_bit for CB1,_bit for CB2 ,3_bits for voltage phase and one byte 
            SetIEC104CommonControls()
            ' SetIEC104CommonControls, SetIEC104MeasurementControls and
            ' SetIEC104ProtectionControls catch their own exceptions, so a failure inside them
            ' does not stop the later calls.
            SetIEC104MeasurementControls()
            SetIEC104ProtectionControls()
            SetIEC104ExtraControls()
            SetIEC104CommandControls()
        Catch ex As Exception
            If (DEBUG_INFO_GPOpMode) Then
                MessageBox.Show("frmGlobalMain_OG0201/ReadIEC104" & vbCrLf & ex.Message,
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads six consecutive two-byte words, from 6660 to 6670, into the numeric controls, then
    ''' splits the byte at 6672 with get2BitFromByte into two combo box indexes. NumericUpDown.Value
    ''' throws ArgumentOutOfRangeException for a value outside Minimum to Maximum, and SelectedIndex
    ''' throws for an index past the items. All assignments share one Try, so one bad word stops
    ''' every assignment after it.
    ''' </summary>
    Private Sub SetIEC104CommonControls()
        Try
            Dim strt_adrr As Integer
            Dim value As Integer

            strt_adrr = 6660
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_CA2.Value = value

            strt_adrr = 6662
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_CA1.Value = value

            strt_adrr = 6664
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_IOA3.Value = value

            strt_adrr = 6666
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_Period.Value = value

            strt_adrr = 6668
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_DeadBand.Value = value

            strt_adrr = 6670
            value = bytesToInt(DK411_ConfigBuffer(strt_adrr), DK411_ConfigBuffer(strt_adrr + 1))
            NumUpDwn_IEC104_SboTimeout.Value = value

            strt_adrr = 6672
            value = get2BitFromByte("low", DK411_ConfigBuffer(strt_adrr))
            CmbBx_IEC104_TimeTag.SelectedIndex = value

            ' This is the same byte as above; only the part that get2BitFromByte takes differs.
            strt_adrr = 6672
            value = get2BitFromByte("high", DK411_ConfigBuffer(strt_adrr))
            CmbBx_IEC104_TimeType.SelectedIndex = value
        Catch ex As Exception
            If (DEBUG_INFO_GPOpMode) Then

                MessageBox.Show("frmGlobalMain_OG0201/SetIEC104CommonControls" & vbCrLf & ex.Message,
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Fills one group box per entry of arrIEC104MeasurementRows from a 10-byte record at 4740 + 10
    ''' × i. Inside each group, child controls are taken by position in its Controls collection:
    ''' items 1 to 4 as NumericUpDowns and items 5 to 8 as ComboBoxes. Reordering a group's children
    ''' therefore changes which field each control shows.
    ''' </summary>
    Private Sub SetIEC104MeasurementControls()
        Try
            Dim num As NumericUpDown = New NumericUpDown
            Dim cmbbx As ComboBox = New ComboBox
            Dim strt_adrr As Integer
            Dim ctrlname As String
            Dim groupbx As GroupBox
            strt_adrr = 4740
            For i As Integer = 0 To arrIEC104MeasurementRows.Length - 1
                ctrlname = "grpBoxMeasurementRow" & i.ToString
                ' Find searches only the tab page's direct children. If no group box has that
                ' name, indexing the empty result throws, the Catch below ends the loop, and the
                ' later rows stay unset.
                groupbx = CType(TabPg_Measurement.Controls.Find(ctrlname, False)(0), GroupBox)

                num = CType(groupbx.Controls.Item(1), NumericUpDown)
                ' Example for row i = 2: the record starts at 4760, and items 1 to 4 read the
                ' words at 4760, 4762, 4766 and 4764 in that order, because items 3 and 4 read
                ' offsets 6 and 4.
                num.Value = (bytesToInt(DK411_ConfigBuffer(strt_adrr + (i * 10) + 0), DK411_ConfigBuffer(strt_adrr + (i * 10) + 0 + 1)))

                num = CType(groupbx.Controls.Item(2), NumericUpDown)
                num.Value = (bytesToInt(DK411_ConfigBuffer(strt_adrr + (i * 10) + 2), DK411_ConfigBuffer(strt_adrr + (i * 10) + 2 + 1)))

                num = CType(groupbx.Controls.Item(3), NumericUpDown)
                num.Value = (bytesToInt(DK411_ConfigBuffer(strt_adrr + (i * 10) + 6), DK411_ConfigBuffer(strt_adrr + (i * 10) + 6 + 1)))

                num = CType(groupbx.Controls.Item(4), NumericUpDown)
                num.Value = (bytesToInt(DK411_ConfigBuffer(strt_adrr + (i * 10) + 4), DK411_ConfigBuffer(strt_adrr + (i * 10) + 4 + 1)))

                cmbbx = CType(groupbx.Controls.Item(5), ComboBox)
                ' Bits 0 and 1 of byte 8 give item 5 an index of 0 to 3, and bits 3, 4 and 5 give
                ' items 6, 7 and 8 an index of 0 or 1. Bit 2 and byte 9 are not read here.
                ' Example: a flag byte of &H39 gives item 5 index 1 and items 6 to 8 index 1 each.
                cmbbx.SelectedIndex = (DK411_ConfigBuffer(strt_adrr + (i * 10) + 8) And &H3)

                cmbbx = CType(groupbx.Controls.Item(6), ComboBox)
                cmbbx.SelectedIndex = (CByte(DK411_ConfigBuffer(strt_adrr + (i * 10) + 8) >> 3) And &H1)

                cmbbx = CType(groupbx.Controls.Item(7), ComboBox)
                cmbbx.SelectedIndex = (CByte(DK411_ConfigBuffer(strt_adrr + (i * 10) + 8) >> 4) And &H1)

                cmbbx = CType(groupbx.Controls.Item(8), ComboBox)
                cmbbx.SelectedIndex = (CByte(DK411_ConfigBuffer(strt_adrr + (i * 10) + 8) >> 5) And &H1)

            Next
        Catch ex As Exception
            If (DEBUG_INFO_GPOpMode) Then

                MessageBox.Show("frmGlobalMain_OG0201/SetIEC104MeasurementControls" & vbCrLf & ex.Message,
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the four protection setters in order inside one Try, so if one lets an exception out,
    ''' the ones after it are skipped.
    ''' </summary>
    Private Sub SetIEC104ProtectionControls()
        Try
            SetIEC104ProtectionControlsConfig1()
            SetIEC104ProtectionControlsConfig2()
            SetIEC104ProtectionControlsConfig3()
            SetIEC104ProtectionControlsConfig4()
        Catch ex As Exception
            If (DEBUG_INFO_GPOpMode) Then

                MessageBox.Show("frmGlobalMain_OG0201/SetIEC104ProtectionControls" & vbCrLf & ex.Message,
                            MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region
End Class
End Namespace
