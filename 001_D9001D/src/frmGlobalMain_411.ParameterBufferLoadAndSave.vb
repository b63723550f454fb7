' Moves DK411 configuration parameters between a flat byte buffer and the form's parameter
' controls, using DT_ParameterControls to map each control to a buffer address.
' ConvertParametersToByte and ConvertParametersToByte_2 first unpack the 16-bit registers in
' MBVariable.MBRdRegBuf into DK411_ConfigBuffer and DK411_ConfigBuffer2, with the low byte at the
' even index. UpdateParametersGUIObjects then dispatches each control in ParameterControlsList by
' type: a Read runs a LoadParameterFromBuffer_* method (buffer to control), and a Write runs a
' Save* method (control to buffer). Each loader and saver scans every table row whose column 7
' equals the control name. Column 1 gives the byte address and column 2 a type tag, and the "BIT",
' "_BX_CHAR" and "_BYTE" tags select special handling.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports System.Text
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    ' DK411 - Parameters
    '********************************************************************************
    '========================================
    ' Variable Declaration
    '========================================

    ''' <summary>
    ''' Loads the configuration parameter of a DK_ComboControl3 from the DK411 buffer
    ''' </summary>
    ''' <param name="control"></param>
    ''' <remarks></remarks>
    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)
        'Bring the right data into the choosen controller
        Dim objControl = DirectCast(control, DK_ComboControl3)
        Dim intValue As Integer = 0

        Try

            ' Every row is scanned and the loop does not stop at a match, so if several rows carry
            ' the same control name, the last one decides the value shown.
            For Each dr As DataRow In DT_ParameterControls.Rows
                If dr(7) = objControl.Name Then
                    Dim Address As Integer = CInt(dr(1))
                    ' The parameter occupies two bytes at Address and Address + 1; the converters
                    ' store a register's low byte at the even index.
                    intValue = bytesToInt(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))

                    ' The Read correction here mirrors the Write correction in
                    ' SaveParameterToBuffer_CC3, so a value that is loaded and then saved
                    ' unchanged goes back to the buffer in device form.
                    intValue = FixInconsistentCC3Params(objControl, intValue, ParameterReadWriteOperation.Read)

                    ' Both limits count as valid; for example, with limits 0 to 10, a value of 10
                    ' is shown, while 12 is replaced by the column-10 value and a message box
                    ' names the control and the rejected value.
                    If (intValue < objControl.LowLimit) Or (intValue > objControl.HighLimit) Then
                        objControl.ReadValue = CInt(dr(10))
                        MessageBox.Show("frmGlobalMain_411/LoadParameterFromBuffer_CC3() -->" + ControlChars.CrLf + "Out Of Range" + ControlChars.CrLf + objControl.Name & ControlChars.CrLf & "Value = " & intValue.ToString)
                    Else
                        objControl.ReadValue = intValue
                    End If
                End If
            Next dr

        Catch ex As Exception
            ' An exception from any row ends the scan for this control, is reported with the last
            ' value computed, and is not passed on to the caller.
            MessageBox.Show("frmGlobalMain_411/LoadParameterFromBuffer_CC3() -->" & ControlChars.CrLf & ex.Message & ControlChars.CrLf & objControl.Name & ControlChars.CrLf & intValue.ToString, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub
    ''' <summary>
    ''' Unlike the CC3 loader, no range check or exception handler is applied here, so a ReadValue
    ''' that rejects the value throws straight into UpdateParametersGUIObjects, which has no handler
    ''' either.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        'Bring the right data into the choosen controller
        Dim objControl = DirectCast(control, DK_NumericUpDown)

        For Each dr As DataRow In DT_ParameterControls.Rows
            If dr(7) = objControl.Name Then
                Dim Address As Integer = CInt(dr(1))
                Dim intValue As Integer = bytesToInt(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))
                objControl.ReadValue = intValue
            End If

        Next dr
    End Sub
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        'Bring the right data into the choosen controller
        Dim objControl = DirectCast(control, DK_CheckBox)

        For Each dr As DataRow In DT_ParameterControls.Rows
            If dr(7) = objControl.Name Then
                Dim Address As Integer = CInt(dr(1))
                Dim BitNo As Integer

                ' A "BIT" tag means the checkbox shows a single bit of a shared 16-bit word;
                ' GetBitValue takes the bit number from the tag and GetBitParameterValue extracts
                ' that bit from the word.
                If dr(2).ToString.Contains("BIT") Then
                    BitNo = GetBitValue(CStr(dr(2)))
                    Dim ParameterValue As UShort = BytesToUshort(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))
                    Dim intValue As Integer = GetBitParameterValue(ParameterValue, BitNo)
                    objControl.ParameterValue = intValue

                Else
                    ' Without a "BIT" tag, the whole two-byte value is handed to the checkbox.
                    Dim intValue As Integer = bytesToInt(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))
                    objControl.ParameterValue = intValue
                End If

            End If

        Next dr

    End Sub
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        'Bring the right data into the choosen controller
        Dim objControl = DirectCast(control, DK_ComboBox)

        For Each dr As DataRow In DT_ParameterControls.Rows
            If dr(7) = objControl.Name Then
                Dim Address As Integer = CInt(dr(1))
                Dim intValue As Integer = bytesToInt(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))
                Try
                    ' The modem clamp runs before the 65535 check, so for this control 65535
                    ' becomes 1, while for every other combo box 65535 becomes 0 on the next line.
                    If dr(7) = "CB_Cntrl_ModemSelection" Then
                        ' Fix inconsistency Index values of the DK411/RS232 parameters
                        ' the control accepts 0, 1 or 65535 but only displaing 0 or 1
                        If intValue > 1 Then intValue = 1
                    End If
                    If intValue = 65535 Then intValue = 0
                    objControl.ReadValue = intValue
                Catch ex As Exception
                    ' Column 4 holds the parameter name shown in the warning; the loop carries on
                    ' with the remaining rows after the warning.
                    Dim strParameter As String = dr(4)
                    strParameter = strParameter.ToUpperInvariant
                    MessageBox.Show("Undefined Parameter Value: " + strParameter, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End If

        Next dr

    End Sub

    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        'Bring the right data into the choosen controller
        Dim objControl = DirectCast(control, DK_MaskedBoxControl)

        For Each dr As DataRow In DT_ParameterControls.Rows
            If dr(7) = objControl.Name Then
                Dim sAddress As Integer = CInt(dr(1))
                Dim readDataLength() As Byte = New Byte(CInt(dr(9)) - 1) {}

                ' Character parameters are read byte by byte, with column 9 as the length and no
                ' byte swapping, so byte N of the field becomes character N of the text.
                If dr(2).ToString.Contains("_BX_CHAR") Then
                    Dim ConvDataArryString As String = ""
                    'Retrieve Name Tag Array
                    ConvDataArryString = GetCharArrayFromBuffer(DK411_ConfigBuffer, sAddress, CInt(dr(9)))
                    objControl.ReadValue = ConvDataArryString
                ElseIf dr(2).ToString = "_BYTE" Then
                    Dim ConvDataArryString As String = ""
                    If dr(0) = "aUniqID" Then
                        'Adjust Display Formatting of the UID 
                        'Ensures two characters wide display
                        Dim iter As Integer = 0
                        ' Thirteen bytes give 26 hex digits; Hex returns upper case with no
                        ' padding, so for byte 10 a "0" is prepended to "A" to give "0A".
                        For iter = 0 To 12
                            If (DK411_ConfigBuffer2(iter) < 16) Then ConvDataArryString &= "0"
                            ConvDataArryString &= String.Format("{0:x}", Hex(DK411_ConfigBuffer2(iter)))
                        Next iter
                    End If
                    ' A "_BYTE" row other than "aUniqID" sets the control to an empty string.
                    objControl.ReadValue = ConvDataArryString

                End If
            End If
        Next dr

    End Sub

    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_InputController411)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                ' Column 0 is a comma-separated list, and its second entry is resolved by
                ' GetParameterAddress to the base address of the user string slots.
                Dim uhArray() As String = dr(0).ToString.Split(CChar(","))
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))

                Dim AddressCount As Integer = GetParameterAddress(uhArray(1))
                Dim tempValue As UInt16 = objControl.ReadParamterConfigValue
                ' Whatever the variable names say, the low byte goes to sAddress and the high byte
                ' to sAddress + 1, which matches the layout the converters produce.
                Dim HiByte As Byte = CByte(tempValue And &HFF) ' take the lower bits
                Dim LoByte As Byte = CByte((tempValue >> 8) And &HFF)   ' take the higher bits

                DK411_ConfigBuffer(sAddress) = HiByte
                DK411_ConfigBuffer(sAddress + 1) = LoByte
                'Access ComboBox control and collect the Index 
                Dim index As Integer = objControl.IsInputStringSelected
                ' An index of -1 means no user string is selected, and then only the configuration
                ' word is stored.
                If index > -1 Then
                    'Jump Address sAddress to desired location
                    AddressCount += (index * 22)
                    Dim UAsciiArry() As Char = objControl.GetUserString
                    ' Each character is stored as one byte, so CByte throws OverflowException for
                    ' any character above code 255.
                    For i As Integer = 0 To UAsciiArry.Length - 1
                        'Place Name Tag Data(ASCII Value) into FX Buffer
                        DK411_ConfigBuffer(AddressCount + i) = CByte(AscW(UAsciiArry(i)))
                    Next

                End If

            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_ScreenSelection)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                ' The screen selection supplies at least 48 values, each of which must fit in a
                ' byte; they are written to sAddress + 1 through sAddress + 48, so the byte at
                ' sAddress itself is left untouched.
                Dim data() As Integer = objControl.ReadParameterValue2
                Dim AddressCount As Integer = 0
                For AddressCount = 0 To 47
                    DK411_ConfigBuffer(sAddress + 1 + AddressCount) = CByte(data(AddressCount))
                Next

            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_ComboControl3)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                ' IntToByte's first two bytes are stored at sAddress and sAddress + 1, the same
                ' two-byte layout the loaders read back.
                Dim tempVal As Byte() = IntToByte(objControl.ReadValue)
                DK411_ConfigBuffer(sAddress) = tempVal(0)
                DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_ComboControl3)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                Dim intValue As Integer = objControl.ReadValue
                ' The Write correction is applied before splitting into bytes and reverses the
                ' Read correction done in LoadParameterFromBuffer_CC3.
                intValue = FixInconsistentCC3Params(objControl, intValue, ParameterReadWriteOperation.Write)

                Dim tempVal As Byte() = IntToByte(intValue)
                DK411_ConfigBuffer(sAddress) = tempVal(0)
                DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_IPSelectControl)

        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                ' The row for the read-only IP control is skipped, so its address keeps whatever
                ' the buffer already holds.
                If dr(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    Dim sAddress As Integer = CInt(dr(1))
                    ' The four address bytes are copied in the order ByteValue returns them, with
                    ' no byte swapping.
                    Dim byteVal As Byte() = objControl.ByteValue
                    DK411_ConfigBuffer(sAddress) = byteVal(0)
                    DK411_ConfigBuffer(sAddress + 1) = byteVal(1)
                    DK411_ConfigBuffer(sAddress + 2) = byteVal(2)
                    DK411_ConfigBuffer(sAddress + 3) = byteVal(3)
                End If
            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_NumericUpDown)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                Dim tempVal As Byte() = IntToByte(objControl.ReadValue)
                DK411_ConfigBuffer(sAddress) = tempVal(0)
                DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_CheckBox)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                Dim BitNo As Integer
                If dr(2).ToString.Contains("BIT") Then
                    BitNo = GetBitValue(CStr(dr(2)))
                    Dim ParameterValue As Integer = objControl.ParameterValue
                    ' The current word is read first and written back in full, so the other bits
                    ' that share this address come back as they were.
                    Dim WordValue As UInt16 = BytesToUshort(DK411_ConfigBuffer(sAddress), DK411_ConfigBuffer(sAddress + 1))
                    SetClearBIT(WordValue, ParameterValue, BitNo)
                    Dim tempVal As Byte() = IntToByte(WordValue)
                    DK411_ConfigBuffer(sAddress) = tempVal(0)
                    DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
                Else
                    Dim tempVal As Byte() = IntToByte(objControl.ParameterValue)
                    DK411_ConfigBuffer(sAddress) = tempVal(0)
                    DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
                End If

            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_ComboBox)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                Dim tempVal As Byte() = IntToByte(objControl.ReadValue)
                DK411_ConfigBuffer(sAddress) = tempVal(0)
                DK411_ConfigBuffer(sAddress + 1) = tempVal(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Despite the name, this stores the masked box text into the buffer, and only for "_BX_CHAR"
    ''' rows; other tags are ignored.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim objControl = DirectCast(control, DK_MaskedBoxControl)
        For Each dr As DataRow In DT_ParameterControls.Rows
            'Locate the desired control name in the parameters' DataTable
            If dr(7) = control.Name Then
                'Address to write to
                Dim sAddress As Integer = CInt(dr(1))
                Dim arryLen As Integer = CInt(dr(9)) - 1
                Dim writeDataLength() As Byte = New Byte(arryLen) {}
                If dr(2).ToString.Contains("_BX_CHAR") Then
                    Dim tagCharstrArry As String = objControl.ReadValue
                    ' Spaces become "-" and the field is padded with "-" up to the column-9
                    ' length; for example, "AB C" in an 8-byte field is stored as "AB-C----". The
                    ' text must not exceed that length, because TagCharArry has exactly that many
                    ' slots.
                    tagCharstrArry = tagCharstrArry.Replace(" ", "-")
                    Dim TagCharArry As Char() = New Char(writeDataLength.Length - 1) {}
                    For i As Integer = 0 To tagCharstrArry.Length - 1
                        TagCharArry(i) = tagCharstrArry(i)
                        DK411_ConfigBuffer(sAddress + i) = CByte(AscW(TagCharArry(i)))
                    Next

                    For i As Integer = tagCharstrArry.Length To writeDataLength.Length - 1
                        TagCharArry(i) = "-"c
                        DK411_ConfigBuffer(sAddress + i) = CByte(AscW(TagCharArry(i)))
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The buffer must already hold the device data before a Read, for example from
    ''' ConvertParametersToByte; after a Write, the buffer holds the control values.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then

            For Each control As Control In ParameterControlsList

                Dim objType As Type = control.GetType
                ' TypeOf also matches derived types, so a control is handled only by the first
                ' branch it matches; a control of any type not listed is left alone.
                If TypeOf (control) Is DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(control)
                ElseIf TypeOf control Is DK_CheckBox Then
                    LoadParameterFromBuffer_CK(control)
                ElseIf TypeOf control Is DK_ComboBox Then
                    LoadParameterFromBuffer_CB(control)
                ElseIf TypeOf control Is DK_ComboControl Then
                    LoadParameterFromBuffer_CC(control)
                ElseIf TypeOf control Is DK_ComboControl3 Then
                    LoadParameterFromBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(control)
                ElseIf TypeOf control Is DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_InputController411 Then
                    LoadParameterFromBuffer_IC(control)

                End If
            Next

        ElseIf operation = ParameterReadWriteOperation.Write Then

            For Each control As Control In ParameterControlsList

                Dim objType As Type = control.GetType
                If TypeOf (control) Is DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(control)
                ElseIf TypeOf control Is DK_CheckBox Then
                    SaveParameterToBuffer_CK(control)
                ElseIf TypeOf control Is DK_ComboBox Then
                    SaveParameterToBuffer_CB(control)

                ElseIf TypeOf control Is DK_ComboControl Then
                    SaveParameterToBuffer_CC(control)
                ElseIf TypeOf control Is DK_ComboControl3 Then
                    SaveParameterToBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(control)
                ElseIf TypeOf control Is DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(control)
                ElseIf TypeOf control Is DK_InputController411 Then
                    SaveParameterToBuffer_IC(control)

                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' Refreshes only the unique-ID masked box and the network IP control. The unique ID is read
    ''' from DK411_ConfigBuffer2, so ConvertParametersToByte_2 must have filled that buffer first.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As ParameterReadWriteOperation)

        Try
            If operation = ParameterReadWriteOperation.Read Then

                For Each control As Control In ParameterControlsList
                    If TypeOf (control) Is DK_MaskedBoxControl Then
                        If control.Name = "MK_Cntrl_UniqueID" Then
                            LoadParameterFromBuffer_MK(control)
                        End If
                    ElseIf TypeOf (control) Is DK_IPSelectControl Then
                        If control.Name = "IPS_Cntrl_NetworkIP" Then
                            LoadParameterFromBuffer_ISC(control)
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            ' Errors are shown only when EXCEPTION_MSG_PERMISSION is set; otherwise they are
            ' swallowed.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_411/UpdateParametersGUIObjects_2() -->" & ControlChars.CrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads characters with the two bytes of each 16-bit word swapped; for example, with addr 10
    ''' and length 3, it takes bytes 11, 10 and 13. The source must therefore reach one byte past
    ''' addr + length - 1 when that last position is even.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        'Make Char Array of total characters in string for return call
        'Determine WORD ALIGNED ADDRESS
        Dim BuffArry(length - 1) As Char

        For offset = 0 To length - 1

            '  n = (addr + offset)MOD 2
            ' value of n 
            '	0	- EVEN address
            '	1   - ODD address
            '
            ' swap bytes so that they are architecture/byte size neutral 
            '     Intel/AMD  - Little Endian
            '     Access     - Big Endian

            If (addr + offset) Mod 2 = 0 Then
                'if addr/offset is even take the next byte (which is odd)
                BuffArry(offset) = ChrW(sourceArry(addr + offset + 1))
            Else
                'If addr/offset is odd take the previous byte (which is even)
                BuffArry(offset) = ChrW(sourceArry(addr + offset - 1))

            End If

        Next offset

        Return BuffArry

    End Function

    ''' <summary>
    ''' Performs the inverse of AlignReadChar: a character for an even position goes to the
    ''' following byte and one for an odd position to the preceding byte, and each character must
    ''' fit in one byte.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)

        For offset = 0 To Length - 1
            If ((addr + offset) Mod 2 = 0) Then
                'write to the next address of the source buff
                sourceArry(addr + offset + 1) = CByte(AscW(charArry(offset)))
            Else
                'write to the previous address of the source buff
                sourceArry(addr + offset - 1) = CByte(AscW(charArry(offset)))
            End If

        Next offset
    End Sub

    ''' <summary>
    ''' Turns each byte into the character with the same code, from addr up to addr + Length - 1,
    ''' with no word swapping.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        'Fill Parameter String
        Dim Param As String = ""
        For offset = 0 To Length - 1
            Param += CChar(ChrW(sourceArry(addr + offset)))
        Next offset
        Return Param
    End Function

    Private Sub ConvertParametersToByte()
        ' Register i fills bytes 2i and 2i + 1 with its low and high byte; for example, register
        ' 0x1234 gives 0x34 then 0x12. The buffer length should be even, so that the last index
        ' lands on a full pair.
        For i As Integer = 0 To CInt(DK411_ConfigBuffer.Length / 2D - 1)
            DK411_ConfigBuffer(i * 2 + 1) = CByte(MBVariable.MBRdRegBuf(i) >> 8)
            DK411_ConfigBuffer(i * 2) = CByte(MBVariable.MBRdRegBuf(i) And &HFF)
        Next
    End Sub
    ''' <summary>
    ''' Performs the same unpacking into DK411_ConfigBuffer2, again starting from register 0, so
    ''' MBRdRegBuf must hold the registers meant for this buffer when it runs.
    ''' </summary>
    Private Sub ConvertParametersToByte_2()
        For i As Integer = 0 To CInt(DK411_ConfigBuffer2.Length / 2D - 1)
            DK411_ConfigBuffer2(i * 2 + 1) = CByte(MBVariable.MBRdRegBuf(i) >> 8)
            DK411_ConfigBuffer2(i * 2) = CByte(MBVariable.MBRdRegBuf(i) And &HFF)
        Next
    End Sub
    '********************************************************************************
    ' E O F
    '********************************************************************************
End Class
End Namespace
