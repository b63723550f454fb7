' Moves parameter values between the form's parameter controls and the byte buffer
' DK411_ConfigBuffer, and between that buffer and the 16-bit register arrays MBRdRegBuf and
' MBWrRegBuf. Each SaveParameterToBuffer routine finds the control's rows in DT_ParameterControls
' by name (column 7), takes the byte offset from column 1 and writes the control's value at that
' offset. UpdateParametersGUIObjects picks a load or save routine by control type.
' ConvertParametersToByte fills the buffer from read registers, and ConvertParametersToInt packs
' it back into write registers. Even buffer bytes hold the low half of a register and odd bytes
' the high half.
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Runtime.InteropServices
Imports System.Collections.Generic
Imports System.Drawing.Imaging.ColorMatrix
Imports System.Media.SystemSounds

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region " --- Global Variables & Definitions region --- "

#End Region
#Region " =============== Control Configuration =============== "
    ''' <summary>
    ''' Picks a 16-entry table by the sensor label in column 4: Temp Sensor-1/2 give 0/1 and Press
    ''' Sensor-1/2 give 2/3. Any other label keeps index 0. It copies that table into
    ''' SndUsr_DefineDK and writes each entry as two 2-byte values, 4 bytes per entry and 64 bytes
    ''' in all. The control itself supplies only its name.
    ''' </summary>
    Private Sub SaveParameterToBuffer_BS(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_ButtonSender = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim address As Integer = row(1)
                Dim indx As Byte = 0
                If row(4) = "Temp Sensor-1" Then : indx = 0
                ElseIf row(4) = "Temp Sensor-2" Then : indx = 1
                ElseIf row(4) = "Press Sensor-1" Then : indx = 2
                ElseIf row(4) = "Press Sensor-2" Then : indx = 3
                End If
                ' SndUsr_DefineDK is filled before the write loop below, so it holds the chosen
                ' table after the call.
                For i As Integer = 0 To 15
                    SndUsr_DefineDK(i, 0) = SndTableDK(indx, i, 0)
                    SndUsr_DefineDK(i, 1) = SndTableDK(indx, i, 1)
                Next
                For i As Integer = 0 To 15
                    Dim Value As Integer = SndUsr_DefineDK(i, 0)
                    Dim Value_Byte() As Byte = IntToByte(Value)
                    ' Entry i takes bytes address+4i to address+4i+3. For example, i=3 writes
                    ' bytes 12 to 15 past the address: the first value at +12/+13 and the second
                    ' at +14/+15.
                    DK411_ConfigBuffer(address + 4 * i) = Value_Byte(0)
                    DK411_ConfigBuffer(address + 4 * i + 1) = Value_Byte(1)
                    Value = SndUsr_DefineDK(i, 1)
                    Value_Byte = IntToByte(Value)
                    DK411_ConfigBuffer(address + 4 * i + 2) = Value_Byte(0)
                    DK411_ConfigBuffer(address + 4 * i + 3) = Value_Byte(1)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the four bytes of the control's ByteValue to four consecutive buffer bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_IPSelectControl = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                ' The row named IPS_Cntrl_NetworkIP1_RO is matched but never written, so the
                ' buffer keeps whatever was loaded there.
                If row(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    Dim address As Integer = row(1)
                    Dim values As Byte() = control_.ByteValue
                    DK411_ConfigBuffer(address) = values(0)
                    DK411_ConfigBuffer(address + 1) = values(1)
                    DK411_ConfigBuffer(address + 2) = values(2)
                    DK411_ConfigBuffer(address + 3) = values(3)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the first two bytes that IntToByte gives for ReadValue. The loop does not stop at the
    ''' first match, so every row with this control's name gets the value.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_NumericUpDown = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim Address As Integer = row(1)
                Dim Value() As Byte = IntToByte(control_.ReadValue)
                DK411_ConfigBuffer(Address) = Value(0)
                DK411_ConfigBuffer(Address + 1) = Value(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Handles two row kinds, chosen by the type text in column 2. A BIT row changes one bit of a
    ''' shared 16-bit word. Any other row overwrites the whole 2-byte value.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_CheckBox = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim Address As Integer = row(1)
                If row(2).ToString.Contains("BIT") Then
                    ' GetBitValue needs an exact name such as "_BIT3d" to return a bit number;
                    ' text that only contains one gives -1.
                    Dim bt As Integer = GetBitValue(row(2))
                    Dim setVal As Integer = control_.ParameterValue
                    ' Reads the current word first and changes one bit, so checkboxes that share
                    ' this address keep their own bits. With bit 3 and ParameterValue 1, the word
                    ' 0x0001 becomes 0x0009.
                    Dim val As UInt16 = BytesToUshort(DK411_ConfigBuffer(Address), DK411_ConfigBuffer(Address + 1))
                    SetClearBIT(val, setVal, bt)

                    Dim b As Byte() = IntToByte(val)
                    DK411_ConfigBuffer(Address) = b(0)
                    DK411_ConfigBuffer(Address + 1) = b(1)
                Else
                    Dim Value() As Byte = IntToByte(control_.ParameterValue)
                    DK411_ConfigBuffer(Address) = Value(0)
                    DK411_ConfigBuffer(Address + 1) = Value(1)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes 16 schedule entries of 12 bytes each, as six 2-byte fields in this order: start
    ''' pressure, day, hour, minute, duration, stop pressure. ParameterList must hold at least 16
    ''' items.
    ''' </summary>
    Private Sub SaveParameterToBuffer_PS(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_SchedulerDK45MKII = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim address As Integer = row(1)
                Dim lst As List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler) = control_.ParameterList
                Dim buf(1) As Byte
                Dim i As Byte
                For i = 0 To 15
                    ' Pressures are stored as tenths in whole numbers: StrtPress 2.5 becomes
                    ' CInt(25.0) = 25. CInt rounds to the nearest integer.
                    buf = IntToByte(CInt(lst(i).StrtPress * 10))
                    DK411_ConfigBuffer(address + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 1 + i * 12) = buf(1)

                    ' The day is stored as its position in the Days array. A day not found there
                    ' gives Array.IndexOf's -1.
                    buf = IntToByte(Array.IndexOf(Days, lst(i).SchDay))
                    DK411_ConfigBuffer(address + 2 + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 3 + i * 12) = buf(1)

                    buf = IntToByte(lst(i).SchHour)
                    DK411_ConfigBuffer(address + 4 + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 5 + i * 12) = buf(1)

                    buf = IntToByte(lst(i).SchMin)
                    DK411_ConfigBuffer(address + 6 + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 7 + i * 12) = buf(1)

                    buf = IntToByte(lst(i).SchDur)
                    DK411_ConfigBuffer(address + 8 + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 9 + i * 12) = buf(1)

                    buf = IntToByte(CInt(lst(i).StpPress * 10))
                    DK411_ConfigBuffer(address + 10 + i * 12) = buf(0)
                    DK411_ConfigBuffer(address + 11 + i * 12) = buf(1)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes seven 4-byte values, one per day, with day i at address+4i. IntToByte1 supplies the
    ''' four bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_WL(ByVal control As Control)
        Dim control_ As DK_MultiControls.WeeklyList = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim address As Integer = row(1)
                Dim i As Byte
                For i = 0 To 6
                    ' ParameterValue depends on the day selected through ParameterDayIndx, so the
                    ' index must be set before the value is read.
                    control_.ParameterDayIndx = i
                    Dim value As Integer = control_.ParameterValue
                    Dim buf() As Byte = IntToByte1(value)
                    DK411_ConfigBuffer(address + i * 4) = buf(0)
                    DK411_ConfigBuffer(address + 1 + i * 4) = buf(1)
                    DK411_ConfigBuffer(address + 2 + i * 4) = buf(2)
                    DK411_ConfigBuffer(address + 3 + i * 4) = buf(3)
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same 2-byte write as the numeric control, using the combo box's ReadValue.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_ComboBox = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim Address As Integer = row(1)
                Dim Value() As Byte = IntToByte(control_.ReadValue)
                DK411_ConfigBuffer(Address) = Value(0)
                DK411_ConfigBuffer(Address + 1) = Value(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Despite its name, this writes to the buffer. It acts only on "_BX_CHAR" rows, whose field
    ''' length in bytes comes from column 9. It writes one byte per character of ReadValue and pads
    ''' the rest of the field with '-'.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim control_ As DK_MultiControls.DK_MaskedBoxControl = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control_.Name Then
                Dim address As Integer = row(1)
                Dim values(CInt(row(9)) - 1) As Byte
                If row(2).ToString.Contains("_BX_CHAR") Then
                    ' The only object that holds string data
                    Dim string_ As String = control_.ReadValue
                    ' Spaces become '-' as well. With length 6, "AB C" is stored as the bytes of
                    ' "AB-C--".
                    string_ = string_.Replace(" ", "-")
                    Dim charArry(values.Length - 1) As Char
                    For i As Integer = 0 To string_.Length - 1
                        charArry(i) = string_.Chars(i)
                        DK411_ConfigBuffer(address + i) = CByte(AscW(charArry(i)))
                    Next
                    ' Fills from the end of the text to the field length, so the whole field is
                    ' overwritten and no old bytes remain.
                    For i As Integer = string_.Length To values.Length - 1
                        charArry(i) = "-"
                        DK411_ConfigBuffer(address + i) = CByte(AscW(charArry(i)))
                    Next
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Read calls each control's LoadParameterFromBuffer routine; Write calls its
    ''' SaveParameterToBuffer routine. Controls matching none of the listed types are skipped.
    ''' TypeOf also matches derived types and the first true branch wins, so the order of the checks
    ''' decides which routine runs.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            For Each control As Control In ParameterControlsList
                Dim t As Type = control.GetType
                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    LoadParameterFromBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    LoadParameterFromBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    LoadParameterFromBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl3 Then
                    LoadParameterFromBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    LoadParameterFromBuffer_IC(control)
                ElseIf TypeOf control Is DK_MultiControls.WeeklyList Then
                    LoadParameterFromBuffer_WL(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_SchedulerDK45MKII Then
                    LoadParameterFromBuffer_PS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputControllerDK45MKII Then
                    LoadParameterFromBuffer_ICDK45MKII(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ButtonSender Then
                    LoadParameterFromBuffer_BS(control)
                End If
            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            For Each control As Control In ParameterControlsList
                Dim t As Type = control.GetType
                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then
                    SaveParameterToBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then
                    SaveParameterToBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then
                    SaveParameterToBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl3 Then
                    SaveParameterToBuffer_CC3(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then
                    SaveParameterToBuffer_IC(control)
                ElseIf TypeOf control Is DK_MultiControls.WeeklyList Then
                    SaveParameterToBuffer_WL(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_SchedulerDK45MKII Then
                    SaveParameterToBuffer_PS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputControllerDK45MKII Then
                    SaveParameterToBuffer_ICDK45MKII(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ButtonSender Then
                    SaveParameterToBuffer_BS(control)
                End If
            Next
        End If
    End Sub

#End Region
#Region " =============== Greek - USA Parameters =============== "
    ''' <summary>
    ''' On Read, reloads only two controls from the buffer: MK_Cntrl_UniqueID and
    ''' IPS_Cntrl_NetworkIP. Write does nothing here.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        Dim gblDebug As Boolean = False
        Try
            If operation = ParameterReadWriteOperation.Read Then
                For Each control As Control In ParameterControlsList
                    If TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                        ' First Screen
                        If control.Name = "MK_Cntrl_UniqueID" Then : LoadParameterFromBuffer_MK(control)
                        End If
                        ' 2nd Screen Controls
                    ElseIf TypeOf control Is DK_MultiControls.DK_IPSelectControl Then
                        ' First Screen
                        If control.Name = "IPS_Cntrl_NetworkIP" Then : LoadParameterFromBuffer_ISC(control)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any exception ends the loop. The message box appears only when gblDebug is True, and
            ' it is set False above.
            If gblDebug Then MessageBox.Show("frmGlobalMain_411/UpdateParametersGUIObjects_2() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region " =============== Core Support Functions =============== "
    ''' <summary>
    ''' Reads characters stored with the two bytes of each 16-bit word swapped. An even position
    ''' reads the byte after it and an odd one reads the byte before. With addr 4 and length 3, the
    ''' source bytes are 5, 4, 7. The buffer must reach one byte past the field when the last
    ''' position is even.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim chArry(length - 1) As Char
        For i As Integer = 0 To length - 1
            If (addr + i) Mod 2 = 0 Then
                chArry(i) = ChrW(sourceArry(addr + i + 1))
            Else
                chArry(i) = ChrW(sourceArry(addr + i - 1))
            End If
        Next
        Return chArry
    End Function
    ''' <summary>
    ''' The reverse of AlignReadChar: each character goes to the other byte of its word, so a write
    ''' followed by an AlignReadChar at the same address and length gives back the same characters.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)
        For i As Integer = 0 To Length - 1
            If (addr + i) Mod 2 = 0 Then
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads bytes in plain order with no swap and joins them into a String, one character per
    ''' byte.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim str_ As String = ""
        For i As Integer = 0 To Length - 1
            str_ &= ChrW(sourceArry(addr + i))
        Next
        Return str_
    End Function
    ''' <summary>
    ''' Splits each read register into two bytes: register 0x1234 at i gives buffer(2i)=0x34 and
    ''' buffer(2i+1)=0x12. The loop covers half the buffer length, so MBRdRegBuf needs at least that
    ''' many entries.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        Dim k As Integer = 0
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            DK411_ConfigBuffer((i * 2) + 1) = MBRdRegBuf(i) >> 8
            DK411_ConfigBuffer(i * 2) = MBRdRegBuf(i) And &HFF
            k = i
        Next
        Dim j As Integer = 0
    End Sub
    ''' <summary>
    ''' Same split as ConvertParametersToByte, from the same MBRdRegBuf, into DK411_ConfigBuffer2
    ''' instead.
    ''' </summary>
    Private Sub ConvertParametersToByte_2()
        Dim k As Integer = 0
        For i As Integer = 0 To (DK411_ConfigBuffer2.Length / 2D) - 1
            DK411_ConfigBuffer2((i * 2) + 1) = MBRdRegBuf(i) >> 8
            DK411_ConfigBuffer2(i * 2) = MBRdRegBuf(i) And &HFF
        Next
    End Sub
    ''' <summary>
    ''' Inverse of ConvertParametersToByte: the odd byte becomes the high half and the even byte the
    ''' low half. Bytes 0x34, 0x12 give 0x1234, so a read, convert and write-back keeps the values
    ''' unchanged.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        For i As Integer = 0 To (DK411_ConfigBuffer.Length / 2D) - 1
            MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer((i * 2) + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer((i * 2)))
        Next
    End Sub
    ''' <summary>
    ''' Copies every element of RdReg into the same index of WrReg, so WrReg must be at least as
    ''' long.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UShort, ByRef WrReg() As UShort)
        For I As Integer = 0 To UBound(RdReg)
            WrReg(I) = RdReg(I)
        Next
    End Sub
    ''' <summary>
    ''' Changes the caller's value through ByRef. Any setVal above 0 sets the bit; 0 or a negative
    ''' value clears it. For Bit 3 the mask is 0x0008 and the clear mask is 0xFFF7.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim P As UInt16 = CUShort(1 << Bit)
        Dim clearVal As UInt16 = CUShort(&HFFFF Xor P)
        If setVal > 0 Then
            dstVal = dstVal Or P
        Else
            dstVal = dstVal And clearVal
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 if the bit is set in srcVal and 0 if not.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim rtrnVal As Integer = 0
        Dim P As UInt16 = CUShort(1 << Bit)
        Dim clearVal As UInt16 = CUShort(&HFFFF Xor P)
        If (srcVal And P) > 0 Then rtrnVal = 1
        Return rtrnVal
    End Function
    ''' <summary>
    ''' Maps the exact texts "_BIT0d" to "_BIT15d" to bit numbers 0 to 15; every other text returns
    ''' -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim bt As Integer = -1
        Select Case str
            Case "_BIT0d" : bt = 0
            Case "_BIT1d" : bt = 1
            Case "_BIT2d" : bt = 2
            Case "_BIT3d" : bt = 3
            Case "_BIT4d" : bt = 4
            Case "_BIT5d" : bt = 5
            Case "_BIT6d" : bt = 6
            Case "_BIT7d" : bt = 7
            Case "_BIT8d" : bt = 8
            Case "_BIT9d" : bt = 9
            Case "_BIT10d" : bt = 10
            Case "_BIT11d" : bt = 11
            Case "_BIT12d" : bt = 12
            Case "_BIT13d" : bt = 13
            Case "_BIT14d" : bt = 14
            Case "_BIT15d" : bt = 15
            Case Else : bt = -1
        End Select
        Return bt
    End Function
    ''' <summary>
    ''' Returns column 2 of the first ParameterCollection row whose column 1 equals Str, or -1 when
    ''' no row matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim addr As Integer = -1
        For Each row As DataRow In DT_Config.Tables("ParameterCollection").Rows
            If row(1) = Str Then
                addr = row(2)
                Exit For
            End If
        Next
        Return addr
    End Function
#End Region
#Region " ================= Main Tabe Control ================= "
    ''' <summary>
    ''' Runs CheckIfScadaPanelSelected on every change of the left tab.
    ''' </summary>
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub
#End Region
End Class
End Namespace
