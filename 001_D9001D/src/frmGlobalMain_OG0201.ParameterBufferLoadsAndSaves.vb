' Moves parameter values between the byte buffer DK411_ConfigBuffer and the form's custom
' controls, with one load routine and one save routine per kind of control. Each routine scans
' DT_ParameterControls for rows whose column 7 equals the control's name and reads the buffer
' offset from column 1. Most values are two-byte words, and where the code builds the word itself,
' the lower offset holds the low byte. Column 2 can name a bit field, so one control may own only
' part of a word. The save routines for those fields read back the stored word, so the buffer
' should already hold loaded data before a save. ConvBytesToInt separately packs a byte array into
' words in MBVariable.MBWrRegBuf.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management
Imports System.Security.AccessControl
Imports System.IO.StringReader
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Linq


Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ' -----------------------------------------------------------------------------------------
    ' Name:		        ConvBytesToInt
    ' Inputs:   	    refByteArray - An Arrary of bytes contain data to be convert
    ' Outputs:		    Nothing
    ' Description:      Convert data from bytes to word integer
    ' -----------------------------------------------------------------------------------------
    Private Sub ConvBytesToInt(refByteArray() As Byte)
        Try
            ' The upper bound is a floating division converted to Integer. For a length of 8 the
            ' loop runs with k from 0 to 3 and writes four words. Any exception, such as a
            ' register buffer that is too short, is swallowed, and the words written before it
            ' stay in place.
            For k As Integer = 0 To (refByteArray.Length / 2) - 1
                ' The even-index byte is the low byte. For example, bytes &H34 then &H12 give the
                ' word &H1234.
                MBVariable.MBWrRegBuf(k) = CUShort(CUShort(refByteArray((k * 2) + 1)) << 8) Or CUShort(refByteArray(k * 2))
            Next
        Catch ex As Exception
        End Try

    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_IC(control As Control)
        Const CONTROLTYPESTR As String = "IC"
        Dim IC As DK_MultiControls.DK_InputController411
        Dim buffer_ptr As Integer, actual_addr As Integer
        Dim parseString() As String
        Dim tmp As UShort, tmp1 As UShort, tmp2 As UShort

        Try
            ' The cast sits inside the Try, so a control of another type is ignored silently, as
            ' is any failure later in the loop.
            IC = CType(control, DK_MultiControls.DK_InputController411)
            ' Every row that matches the name is applied in turn, so if a name appears twice, the
            ' last row wins.
            For Each dataREAL As DataRow In DT_ParameterControls.Rows
                If dataREAL.Item(7) = control.Name Then
                    ' Column 0 is comma-separated, and its second part names the area of user
                    ' strings passed to GetParameterAddress. If there is no second part, the
                    ' exception ends the whole loop without a message.
                    parseString = dataREAL.Item(0).ToString().Split(New Char() {","c})
                    buffer_ptr = dataREAL.Item(1)
                    actual_addr = GetParameterAddress(parseString(1))

                    ' The configuration word has its low byte at buffer_ptr and its high byte at
                    ' the next offset. For example, bytes 5 and 1 give 261.
                    tmp = Convert.ToUInt16(DK411_ConfigBuffer(buffer_ptr))
                    tmp1 = Convert.ToUInt16(DK411_ConfigBuffer(buffer_ptr + 1)) << 8
                    tmp2 = tmp Or tmp1

                    IC.ReadParamterConfigValue = tmp2
                    Dim nIndex As Integer = IC.IsInputStringSelected
                    If nIndex > -1 Then
                        ' Each user string fills a fixed 22-byte slot chosen by the selected
                        ' index. Index 2 reads from actual_addr + 44, and -1 means no string is
                        ' loaded.
                        actual_addr += nIndex * 22
                        Dim tmpA(21) As Char
                        For n = 0 To 21
                            ' Each byte becomes one character through ChrW, so codes range from 0
                            ' to 255, and zero bytes come through as null characters.
                            tmpA(n) = ChrW(DK411_ConfigBuffer(actual_addr + n))
                        Next
                        IC.GetUserString = tmpA
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_USS(control As Control)
        Const CONTROLTYPESTR As String = "USS"
        Dim USS As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim buffer_ptr As Integer

        ' This routine has no Try, so a bad cast or an offset past the end of the buffer reaches
        ' the caller.
        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                buffer_ptr = dataREAL.Item(1)

                ' 2021_05_25
                Dim tmp(47) As Integer
                Dim n As Integer = 0
                ' The routine copies 48 bytes, starting one byte after the offset. With buffer_ptr
                ' 100 it reads bytes 101 to 148, so the byte at buffer_ptr itself is neither
                ' loaded nor saved.
                For k As Integer = buffer_ptr + 1 To (buffer_ptr + 1) + 47
                    tmp(n) = DK411_ConfigBuffer(k)
                    n += 1
                Next
                USS.ReadParameterValue2 = tmp
            End If
        Next
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_ISC(control As Control)
        Const CONTROLTYPESTR As String = "ISC"
        Dim ISC As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)
        Dim buffer_ptr As Integer

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                buffer_ptr = dataREAL.Item(1)

                ' The four bytes are passed in buffer order with no word conversion, and the save
                ' routine mirrors this.
                Dim byteArr(3) As Byte
                byteArr(0) = DK411_ConfigBuffer(buffer_ptr)
                byteArr(1) = DK411_ConfigBuffer(buffer_ptr + 1)
                byteArr(2) = DK411_ConfigBuffer(buffer_ptr + 2)
                byteArr(3) = DK411_ConfigBuffer(buffer_ptr + 3)
                ISC.ByteValue = byteArr

            End If
        Next
    End Sub


    ' 2022_10_03
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Const CONTROLTYPESTR As String = "CC"
        Dim CC As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)

        Dim buffer_ptr As Integer, value As UShort

        Try
            For Each dataREAL As DataRow In DT_ParameterControls.Rows
                If dataREAL.Item(7) = control.Name Then
                    buffer_ptr = dataREAL.Item(1)
                    ' The whole word is read first. The branches below then cut out the field that
                    ' this row describes.
                    value = bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))

                    ' ---------------------------------------------------------------------------
                    '   Read and load value to the parameters - specific to each parameter
                    ' ---------------------------------------------------------------------------

                    ' 2018_08_20
                    If (dataREAL.Item(2).ToString() = "_BIT0d,_BIT9d") Then        ' PCT/TTC - 150 only
                        value = value And (1023)
                        CC.ReadValue = value / 100
                    ElseIf (dataREAL.Item(2).ToString() = "_BIT10d,_BIT14d") Then
                        ' 31744 is &H7C00, which keeps bits 10–14. For example, &H1400 shifted
                        ' down by 10 gives 5.
                        value = value And (31744)
                        value = CShort(value >> 10)
                        CC.ReadValue = value
                        '  2020_09_29
                    ElseIf (dataREAL.Item(1).ToString() = "2070") Then
                        CC.ReadValue = value * 10
                    Else
                        CC.ReadValue = value
                    End If
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_CC2(control As Control)
        Const CONTROLTYPESTR As String = "CC2"
        Dim CC As DK_MultiControls.DK_ComboControl2

        Dim buffer_ptr As Integer, tmp As Integer

        Try
            CC = CType(control, DK_MultiControls.DK_ComboControl2)
            For Each dataREAL As DataRow In DT_ParameterControls.Rows
                If dataREAL.Item(7) = control.Name Then
                    buffer_ptr = dataREAL.Item(1)
                    ' The word goes to the control unchanged, with no masking or scaling.
                    tmp = bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    CC.ReadValue = tmp
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_NC(control As Control)
        Const CONTROLTYPESTR As String = "NC"
        Dim NC As DK_MultiControls.DK_NumericUpDown

        Dim buffer_ptr As Integer, tmp As Integer

        Try
            NC = CType(control, DK_MultiControls.DK_NumericUpDown)
            For Each dataREAL As DataRow In DT_ParameterControls.Rows
                If dataREAL.Item(7) = control.Name Then
                    buffer_ptr = dataREAL.Item(1)
                    ' The whole word is used, as in the CC2 loader, and any exception ends the
                    ' loop silently.
                    tmp = bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    NC.ReadValue = tmp
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_CK(control As Control)
        Const CONTROLTYPESTR As String = "CK"
        Dim CK As DK_MultiControls.DK_CheckBox = CType(control, DK_MultiControls.DK_CheckBox)
        Dim buffer_ptr As Integer, bit As Integer

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                buffer_ptr = dataREAL.Item(1)

                ' Any column 2 text that contains "BIT" is treated as a single bit. Its index
                ' comes from GetBitValue, and GetBitParameterValue picks that bit out of the word.
                ' Any other row gives the control the whole word.
                If (dataREAL.Item(2).ToString().Contains("BIT")) Then
                    Dim indx As Integer = GetBitValue(CStr(dataREAL.Item(2)))
                    Dim tmp As UShort = BytesToUshort(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    bit = GetBitParameterValue(tmp, indx)
                    CK.ParameterValue = bit
                Else
                    bit = bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    CK.ParameterValue = bit
                End If
            End If
        Next
    End Sub

    ' 2024_03_26 - Modem Selection
    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Const CONTROLTYPESTR As String = "CB"
        Dim CB As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)

        Dim buffer_ptr As Integer, value As UShort
        Dim devAddr As Boolean                         ' 2020_09_29


        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                buffer_ptr = dataREAL.Item(1)
                ' This read sits outside the inner Try, so an offset past the buffer's end is not
                ' caught here.
                value = CUShort(bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1)))

                ' ---------------------------------------------------------------------------
                '   Read and load value to the parameters - specific to each parameter
                ' ---------------------------------------------------------------------------
                Try
                    ' 2024_03_26 - Modem Selection
                    If (dataREAL.Item(7) = "CB_Cntrl_ModemSelection") Then
                        ' Any stored value above 1 for the modem selection is shown as 1.
                        If (value > 1) Then
                            value = 1
                        End If
                    End If

                    If (dataREAL.Item(1).ToString() = "2070") Then
                        devAddr = True                                                          ' 2020_09_29
                    End If

                    ' Each bit-field branch needs both column 3 equal to "BIT" and an exact match
                    ' of the column 2 text. Rows that match no branch pass the whole word.
                    If (dataREAL.Item(3).ToString() = "BIT" And dataREAL.Item(2).ToString() = "_BIT12d") Then          ' PCT/TTC - 150 only
                        ' This isolates bit 12. For example, &H1005 shifted down by 12 gives 1,
                        ' and Mod 2 keeps 1.
                        value = value >> 12
                        value = value Mod 2
                        '  2018_08_20 - PCT/TTC - 150 only
                    ElseIf (dataREAL.Item(3).ToString() = "BIT" And dataREAL.Item(2).ToString() = "_BIT13d,_BIT14d,_BIT15d") Then
                        ' The top three bits give a value from 0 to 7. Shifting a UShort brings in
                        ' zeros, so no mask is needed. For example, &HA000 gives 5.
                        value = value >> 13
                    ElseIf (dataREAL.Item(3).ToString() = "BIT" And dataREAL.Item(2).ToString() = "_BIT0d,_BIT1d,_BIT2d,_BIT3d,_BIT4d,_BIT5d,_BIT6d") Then
                        ' The low seven bits are kept, and anything above 8 is clamped to 8. For
                        ' example, 12 becomes 8.
                        value = value And (127)
                        If (value > 8) Then
                            value = 8
                        End If
                        '  2020_10_26
                    ElseIf (dataREAL.Item(3).ToString() = "BIT" And dataREAL.Item(2).ToString() = "_BIT8d,_BIT9d") Then
                        ' Bits 8–9 give a value from 0 to 3, and only 1 is kept. For example,
                        ' &H0300 gives 3, which is shown as 0.
                        value = (value >> 8)
                        value = value And (3)
                        If value <> 1 Then      ' 2023_02_27
                            value = 0
                        End If
                    ElseIf (dataREAL.Item(3).ToString() = "BIT" And dataREAL.Item(2).ToString() = "_BIT15d__") Then         ' 2018_08_20
                        value = value >> 15
                        value = value Mod 2
                    End If

                    ' If the control throws on this value, the catch names the parameter from
                    ' column 4 in upper case, and the loop goes on with the next row.
                    CB.ReadValue = value

                Catch ex As Exception
                    Dim strName As String = dataREAL.Item(4)
                    strName = strName.ToUpperInvariant()
                    MessageBox.Show("Undefined Parameter Value: " & strName, "WARNING",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next


    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_CB_STD(control As Control)
        Const CONTROLTYPESTR As String = "CB_STD"
        Dim CB As DK_MultiControls.DK_ComboBox_Std = CType(control, DK_MultiControls.DK_ComboBox_Std)
        Dim buffer_ptr As Integer, value As Integer

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = CB.Name Then
                buffer_ptr = dataREAL.Item(1)
                ' The whole word goes to the control. A failure in ReadValue gives the same
                ' warning as in the CB loader.
                value = bytesToInt(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))

                ' ---------------------------------------------------------------------------
                '   Read and load value to the parameters - specific to each parameter
                ' ---------------------------------------------------------------------------
                Try
                    CB.ReadValue = value
                Catch ex As Exception
                    Dim strName As String = CStr(dataREAL.Item(4))
                    strName = strName.ToUpperInvariant()
                    MessageBox.Show("Undefined Parameter Value: " & strName, "WARNING",
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next
    End Sub

    ' 2023_02_23
    Private Sub LoadParameterFromBuffer_MK(control As Control)
        Const CONTROLTYPESTR As String = "MK"
        Dim MK As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)

        Dim buffer_ptr As Integer
        Dim charArr() As Byte

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = MK.Name Then

                Dim ip As Boolean
                If (dataREAL.Item(1).ToString() = "1796") Then
                    ip = True
                End If

                buffer_ptr = dataREAL.Item(1)

                ReDim charArr(CInt(dataREAL.Item(9)) - 1)

                ' Only rows whose column 2 contains "_BX_CHAR" load anything, and other rows leave
                ' the control as it was.
                If (dataREAL.Item(2).ToString().Contains("_BX_CHAR")) Then
                    Dim charStr As String = ""
                    ' Column 9 gives the number of bytes that GetCharArrayFromBuffer reads from
                    ' buffer_ptr.
                    charStr = GetCharArrayFromBuffer(DK411_ConfigBuffer, buffer_ptr, dataREAL.Item(9))
                    MK.ReadValue = charStr
                End If
            End If
        Next

    End Sub

    ' 2023_02_23
    Private Sub SaveParameterToBuffer_IC(control As Control)
        Const CONTROLTYPESTR As String = "IC"
        Dim IC As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
        Dim buffer_ptr As Integer, actual_addr As Integer
        Dim parseString() As String
        Dim val1 As Byte, val2 As Byte, tmp1 As UShort

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                parseString = dataREAL.Item(0).ToString().Split(New Char() {","c})
                buffer_ptr = dataREAL.Item(1)
                ' This uses the same slot base as the loader, so load and save address the same
                ' 22-byte areas.
                actual_addr = GetParameterAddress(parseString(1))

                tmp1 = IC.ReadParamterConfigValue
                ' This is the mirror of the load: the low byte goes to buffer_ptr and the high
                ' byte to the next offset, so 261 becomes 5 and then 1.
                val1 = CType(tmp1 And &HFF, Byte)
                val2 = CType((tmp1 >> 8) And &HFF, Byte)

                DK411_ConfigBuffer(buffer_ptr) = val1
                DK411_ConfigBuffer(buffer_ptr + 1) = val2

                Dim nIndex As Integer = IC.IsInputStringSelected
                If nIndex > -1 Then
                    ' This uses the same 22-byte slot layout as the load. Each character takes one
                    ' byte, so a code above 255 keeps only its low byte.
                    actual_addr += nIndex * 22
                    Dim tmpA() As Char = IC.GetUserString
                    ' Only as many bytes as the string has are written. A shorter string leaves
                    ' the rest of its slot as it was.
                    For n = 0 To tmpA.Length - 1
                        DK411_ConfigBuffer(actual_addr + n) = AscW(tmpA(n)) And 255
                    Next
                End If
            End If
        Next
    End Sub

    ' 2023_02_23
    Private Sub SaveParameterToBuffer_USS(control As Control)
        Const CONTROLTYPESTR As String = "USS"
        Dim USS As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim buffer_ptr As Integer

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then
                buffer_ptr = dataREAL.Item(1)
                Dim tmp() As Integer = USS.ReadParameterValue2
                ' The routine writes tmp(0) to tmp(47) to buffer_ptr + 1 through buffer_ptr + 48,
                ' the same range the loader reads. The array must have at least 48 entries.
                For k As Integer = 0 To 47
                    DK411_ConfigBuffer(buffer_ptr + 1 + k) = CType(tmp(k), Byte)
                Next
            End If
        Next
    End Sub

    ' 2023_02_23
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Const CONTROLTYPESTR As String = "CC"
        Dim CC As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)

        Dim buffer_ptr As Integer
        Dim tmp() As UShort, tmp2 As UShort, tmp3 As UShort
        Dim tmpB() As Byte, tmpC() As Byte, tmpD() As Byte
        Dim tmp4 As UShort, tmp5 As UShort
        Dim tmp7() As Byte

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = CC.Name Then
                tmp = New UShort() {0, 0}

                buffer_ptr = dataREAL.Item(1)

                If (dataREAL.Item(2).ToString() = "_BIT0d,_BIT9d") Then

                    ' CUShort rounds to the nearest integer, so 2.5 becomes 250. The shift pair
                    ' keeps bits 10–15 of the stored word and clears bits 0–9 before the new
                    ' value is ORed in.
                    tmp2 = CUShort(CC.ReadValue * 100)
                    tmp3 = BytesToUshort(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    ' For example, a stored word of &H1CFA becomes &H1C00 here. ORing 250 (from
                    ' 2.5) then gives &H1CFA again.
                    tmp3 = tmp3 >> 10
                    tmp3 = tmp3 << 10
                    tmp3 = tmp3 Or tmp2
                    ' IntToByte splits the word, and its two bytes are written back to the same
                    ' two offsets the loader reads.
                    tmpB = IntToByte(tmp3)
                    DK411_ConfigBuffer(buffer_ptr) = tmpB(0)
                    DK411_ConfigBuffer(buffer_ptr + 1) = tmpB(1)

                ElseIf (dataREAL.Item(2).ToString() = "_BIT10d,_BIT14d") Then

                    tmp4 = CUShort(CC.ReadValue)
                    tmp5 = BytesToUshort(DK411_ConfigBuffer(buffer_ptr), DK411_ConfigBuffer(buffer_ptr + 1))
                    ' Shifting a UShort left 6 and back right 6 drops bits 10–15 and keeps bits
                    ' 0–9. The new value shifted to bit 10 then fills the field, so 5 becomes
                    ' &H1400.
                    tmp5 = CUShort(tmp5 << 6)
                    tmp5 = CUShort(tmp5 >> 6)
                    tmp4 = CUShort(tmp4 << 10)
                    tmp5 = tmp5 Or tmp4
                    tmpC = IntToByte(tmp5)
                    DK411_ConfigBuffer(buffer_ptr) = tmpC(0)
                    DK411_ConfigBuffer(buffer_ptr + 1) = tmpC(1)

                    '  2020_09_29
                ElseIf (dataREAL.Item(1).ToString() = "2070") Then
                    ' This reverses the load's ×10. Division and CInt round to the nearest
                    ' integer, with halves going to the even number, so 1230 stores 123 and 125
                    ' stores 12.
                    tmp7 = IntToByte(CInt(CC.ReadValue / 10))
                    DK411_ConfigBuffer(buffer_ptr) = tmp7(0)
                    DK411_ConfigBuffer(buffer_ptr + 1) = tmp7(1)

                Else
                    ' The control's value is written as a whole word, with no bit merging, so any
                    ' other fields that share this word are replaced.
                    tmpD = IntToByte(CC.ReadValue)
                    DK411_ConfigBuffer(buffer_ptr) = tmpD(0)
                    DK411_ConfigBuffer(buffer_ptr + 1) = tmpD(1)
                End If
            End If
        Next

    End Sub


    ' 2023_02_23
    Private Sub SaveParameterToBuffer_CC2(control As Control)
        Const CONTROLTYPESTR As String = "CC2"
        Dim CC As DK_MultiControls.DK_ComboControl2 = CType(control, DK_MultiControls.DK_ComboControl2)

        Dim buffer_ptr As Integer
        Dim tmp() As Byte

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = CC.Name Then
                buffer_ptr = dataREAL.Item(1)
                ' The control value is written as a whole word, the mirror of the CC2 loader.
                tmp = IntToByte(CC.ReadValue)
                DK411_ConfigBuffer(buffer_ptr) = tmp(0)
                DK411_ConfigBuffer(buffer_ptr + 1) = tmp(1)
            End If
        Next

    End Sub

    ' 2023_02_23
    Private Sub SaveParameterToBuffer_ISC(control As Control)
        Const CONTROLTYPESTR As String = "ISC"
        Dim ISC As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)
        Dim buffer_ptr As Integer

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = control.Name Then

                buffer_ptr = dataREAL.Item(1)
                ' The four bytes from the control are copied in order, so the control must supply
                ' at least four.
                Dim byteArr() As Byte = ISC.ByteValue
                DK411_ConfigBuffer(buffer_ptr) = byteArr(0)
                DK411_ConfigBuffer(buffer_ptr + 1) = byteArr(1)
                DK411_ConfigBuffer(buffer_ptr + 2) = byteArr(2)
                DK411_ConfigBuffer(buffer_ptr + 3) = byteArr(3)

            End If
        Next
    End Sub

    ' 2023_02_23
    Private Sub SaveParameterToBuffer_NC(control As Control)
        Const CONTROLTYPESTR As String = "NC"
        Dim NC As DK_MultiControls.DK_NumericUpDown = CType(control, DK_MultiControls.DK_NumericUpDown)
        Dim buffer_ptr As Integer
        Dim tmp() As Byte

        For Each dataREAL As DataRow In DT_ParameterControls.Rows
            If dataREAL.Item(7) = NC.Name Then
                buffer_ptr = dataREAL.Item(1)
                ' The control value is written as a whole word, the mirror of the NC loader. This
                ' routine has no Try, so a failure reaches the caller.
                tmp = IntToByte(NC.ReadValue)
                DK411_ConfigBuffer(buffer_ptr) = tmp(0)
                DK411_ConfigBuffer(buffer_ptr + 1) = tmp(1)
            End If
        Next

    End Sub

End Class
End Namespace
