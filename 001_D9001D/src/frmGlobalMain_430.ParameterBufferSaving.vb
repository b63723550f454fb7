' Moves parameter values in both directions between the form's custom parameter controls and the
' byte array DK124_ConfigBuffer. Each method scans DT_ParameterControls for rows whose column 7
' equals the control's name. From a matching row, column 1 gives the buffer offset, columns 21 and
' 22 give extra offsets for channel config, column 9 gives the field length and column 2 gives a
' type tag. UpdateParametersGUIObjects is the entry point: it dispatches every control in
' ParameterControlsList by type, to a load method for Read or a save method for Write. Most
' methods swallow exceptions without notice, because their message box sits under If False.
Imports System.Runtime.CompilerServices
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.OleDb
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form


#Region "Methods"


    ''' <summary>
    ''' Fills the masked box from a fixed-length character field: column 1 is the start offset and
    ''' column 9 is the length in bytes. If more than one row carries this control's name, each
    ''' match overwrites ReadValue, so the last matching row wins.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Try
            Dim c As DK_MaskedBoxControl = CType(control, DK_MaskedBoxControl)

            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then

                    iParameterAddress = CurrentParameterRow.Item(1)
                    Dim data = New Byte(CInt(CurrentParameterRow.Item(9)) - 1) {}

                    ' Only rows tagged _BX_CHAR are loaded, and a control whose rows lack the tag
                    ' keeps its current text.
                    If CurrentParameterRow.Item(2).ToString.Contains("_BX_CHAR") Then
                        Dim BufferString As String = ""
                        BufferString = GetCharArrayFromBuffer(DK124_ConfigBuffer, iParameterAddress, CurrentParameterRow.Item(9))
                        c.ReadValue = BufferString
                    End If
                End If
            Next
        Catch ex As Exception
            ' The message box is never shown, so a failure such as a bad cast or an offset past
            ' the buffer ends the method silently.
            If False Then
                MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_MK() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub LoadParameterFromBuffer_ChannelC(ByVal control As Control)
        ' The cast is outside the Try, so passing a control of another type raises to the caller
        ' instead of being swallowed.
        Dim c As DK_ChannelConfigD430 = CType(control, DK_ChannelConfigD430)
        Try
            Dim CurrentParameterRow As DataRow
            Dim iParameterAddressSttgA As Integer
            Dim iParameterAddressSttgB As Integer
            Dim iParameterAddressSttgC As Integer
            Dim Ratio As Integer = 0
            Dim Chnalarm As Integer = 0
            Dim Analyser As Integer = 0
            Dim VoltType As Integer = 0
            Dim TempParamterValue As Integer = 0

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    'extract parameters from buffer
                    iParameterAddressSttgA = CurrentParameterRow.Item(1)
                    ' A channel uses three separate offsets: column 1 for the packed settings
                    ' byte, and columns 21 and 22 for the two-byte ratio and alarm values.
                    iParameterAddressSttgB = CurrentParameterRow.Item(21)
                    iParameterAddressSttgC = CurrentParameterRow.Item(22)
                    'populate the values in a variable
                    Ratio = 0
                    Chnalarm = 0
                    Analyser = 0
                    VoltType = 0
                    TempParamterValue = 0
                    ' Packed byte layout: bits 7-4 hold the analyser number, bit 3 the flag passed
                    ' to ReadKLType, and bits 1-0 the value passed to ReadVoltType; bit 2 is not
                    ' read. Example: &H5B (0101 1011) gives analyser 5, bit 3 = 1 and low bits =
                    ' 3.
                    Analyser = (DK124_ConfigBuffer(iParameterAddressSttgA) And &HF0) >> 4 ' High nibble represents analyzer no.
                    VoltType = (DK124_ConfigBuffer(iParameterAddressSttgA) And &H8) >> 3
                    TempParamterValue = DK124_ConfigBuffer(iParameterAddressSttgA) And &H3
                    ' Ratio and alarm each span two consecutive bytes, which bytesToInt joins in
                    ' its own byte order.
                    Ratio = bytesToInt(DK124_ConfigBuffer(iParameterAddressSttgB), DK124_ConfigBuffer(iParameterAddressSttgB + 1))
                    Chnalarm = bytesToInt(DK124_ConfigBuffer(iParameterAddressSttgC), DK124_ConfigBuffer(iParameterAddressSttgC + 1))
                    'assign values to controls
                    c.ReadAnalyserNo = Analyser
                    ' Bits 1-0 go to ReadVoltType and bit 3 goes to ReadKLType. This is the same
                    ' placement SaveParameterFromBuffer_ChnConfig uses when packing, so a save
                    ' followed by a load returns the same values.
                    c.ReadVoltType = TempParamterValue
                    c.ReadKLType = VoltType
                    c.ReadRatio = Ratio
                    c.ReadChnAlarm = Chnalarm
                End If
            Next
        Catch ex As Exception
            ' Errors are swallowed here as well, so a short buffer leaves the control partly
            ' updated.
            If False Then
                MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_ChannelC() -->" & vbNewLine & c.Name & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes the input controller's 16-bit config word and, when one of its strings is selected,
    ''' that string's characters. Unlike the other handlers, this one shows its error message.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Try
            Dim c As DK_InputController411 = CType(control, DK_InputController411)

            Dim CurrentParameterRow As DataRow
            Dim SplitParameterNumber() As String
            Dim iddx As Integer
            Dim iParameterAddress As Integer
            Dim ParameterValueByteLo As Byte
            Dim ParameterValueByteHi As Byte

            Dim ParameterValue3 As UShort
            Dim Bx_Char() As Char
            Dim ParameterIndex As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = control.Name Then
                    ' Column 0 must hold at least two comma-separated parts; otherwise index 1 is
                    ' out of range and the error message appears.
                    SplitParameterNumber = CurrentParameterRow.Item(0).ToString.Split(",")
                    iddx = CurrentParameterRow.Item(1)
                    ' The string area's base address comes from the second part of column 0 and is
                    ' independent of the column 1 offset used for the config word.
                    iParameterAddress = GetParameterAddress(SplitParameterNumber(1))
                    ParameterValue3 = c.ReadParamterConfigValue
                    ParameterValueByteLo = (ParameterValue3 And 255)
                    ' The word is stored low byte first: 0x1234 puts 0x34 at iddx and 0x12 at iddx
                    ' + 1.
                    ParameterValueByteHi = (ParameterValue3 >> 8) And 255

                    DK124_ConfigBuffer(iddx) = ParameterValueByteLo
                    DK124_ConfigBuffer(iddx + 1) = ParameterValueByteHi

                    ' A negative result means no string is selected, and only the config word is
                    ' written.
                    ParameterIndex = c.IsInputStringSelected
                    'Full string parameters saved here
                    If ParameterIndex > -1 Then
                        ' String slots are 22 bytes apart: index 2 starts at base + 44.
                        iParameterAddress = iParameterAddress + (ParameterIndex * 22)
                        Bx_Char = c.GetUserString  'GetCharSettings / text with index[0]
                        ' One byte is written per character of GetUserString, with no padding, so
                        ' bytes in the slot past the string's end keep their old values.
                        For i = 0 To Bx_Char.Length - 1
                            DK124_ConfigBuffer(iParameterAddress + (i)) = AscW(Bx_Char(i))
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_IC() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies 48 values from the screen selection control into the 48 bytes just after the row's
    ''' offset. The byte at the offset itself is not written.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Try
            Dim c As DK_ScreenSelection = CType(control, DK_ScreenSelection)
            Dim CurrentParameterRow As DataRow
            Dim iddx As Integer
            Dim ParameterValues() As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = control.Name Then
                    iddx = CurrentParameterRow.Item(1)
                    ParameterValues = c.ReadParameterValue2
                    ' ReadParameterValue2 must supply at least 48 entries; a shorter array raises
                    ' inside the loop, and the bytes already copied stay in the buffer.
                    For i = 0 To 47
                        DK124_ConfigBuffer(iddx + 1 + i) = ParameterValues(i)
                    Next
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_USS() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as SaveParameterToBuffer_USS, for the DK_ScreenSelection_124 control: 48
    ''' values go to offset + 1 through offset + 48.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS_124(ByVal control As Control)
        Try
            Dim c As DK_ScreenSelection_124 = CType(control, DK_ScreenSelection_124)
            Dim CurrentParameterRow As DataRow
            Dim iddx As Integer
            Dim ParameterValues() As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = control.Name Then
                    iddx = CurrentParameterRow.Item(1)
                    ParameterValues = c.ReadParameterValue2
                    For i = 0 To 47
                        DK124_ConfigBuffer(iddx + 1 + i) = ParameterValues(i)
                    Next
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_USS_124() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the combo control's value as two bytes. Rows whose column 4 names a target cos value
    ''' are shifted before storing.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Try
            Dim c As DK_ComboControl = CType(control, DK_ComboControl)

            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer
            Dim Bytearray() As Byte

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)
                    ' The pre-sized zero array is what gets written when a target cos value falls
                    ' in neither branch below, so any value from -799 to 799 stores as 0.
                    ReDim Bytearray(2 - 1)
                    'For targetcos , write minus compliment
                    If CurrentParameterRow.Item(4) = "Target Cos pf1" Or CurrentParameterRow.Item(4) = "Target Cos pf2" Then
                        ' Positive values of 800 and up are stored minus 600, so 950 is stored as
                        ' 350.
                        If c.ReadValue >= 800 Then
                            Bytearray = IntToByte(c.ReadValue - 600)
                        ElseIf c.ReadValue <= -800 Then
                            ' Negative values of -800 and below are stored plus 999, so -900 is
                            ' stored as 99.
                            Bytearray = IntToByte(c.ReadValue + 999)
                        End If
                    Else
                        Bytearray = IntToByte(c.ReadValue)
                    End If
                    ' Byte 0 from IntToByte goes to the lower address; the same order is used by
                    ' every two-byte writer in this file.
                    DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                    DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_CC() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the IP select control's four bytes unchanged into four consecutive buffer bytes,
    ''' without going through IntToByte.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Try
            Dim c As DK_IPSelectControl = CType(control, DK_IPSelectControl)
            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer
            Dim Bytearray() As Byte

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = control.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)

                    ' ByteValue must have at least four elements, or the copy stops partway
                    ' without any notice.
                    Bytearray = c.ByteValue
                    DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                    DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                    DK124_ConfigBuffer(iParameterAddress + 2) = Bytearray(2)
                    DK124_ConfigBuffer(iParameterAddress + 3) = Bytearray(3)
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_ISC() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the numeric control's value as two bytes at the row's offset.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Try
            Dim c As DK_NumericUpDown = CType(control, DK_NumericUpDown)
            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer
            Dim Bytearray() As Byte

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)
                    Bytearray = IntToByte(c.ReadValue)
                    DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                    DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_NC() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores a checkbox either as one bit inside a shared 16-bit word or, for other rows, as a
    ''' whole two-byte value.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Try
            Dim c As DK_CheckBox = CType(control, DK_CheckBox)

            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)

                    ' BIT rows do a read-modify-write: the current word is read, one bit is set or
                    ' cleared, and the word is written back. This keeps the other bits that share
                    ' the word intact.
                    If CurrentParameterRow.Item(2).ToString.Contains("BIT") Then
                        ' The bit position is taken from the column 2 tag by GetBitValue.
                        Dim BitNumber As Integer = (GetBitValue(CurrentParameterRow.Item(2)))
                        Dim BitCompareValue As Integer = c.ParameterValue
                        Dim ConfigByteBuffer As UInt16 = BytesToUshort(DK124_ConfigBuffer(iParameterAddress), DK124_ConfigBuffer(iParameterAddress + 1))
                        SetClearBIT(ConfigByteBuffer, BitCompareValue, BitNumber)

                        ' What gets written back is ConfigByteBuffer as it stands after the
                        ' SetClearBIT call.
                        Dim Bytearray() As Byte = IntToByte(ConfigByteBuffer)
                        DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                        DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                    Else
                        ' Rows without a BIT tag overwrite the whole word with ParameterValue.
                        Dim Bytearray() As Byte = IntToByte(c.ParameterValue)
                        DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                        DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                    End If
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_CK() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Stores the combo box value as two bytes at the row's offset, in the same way as the numeric
    ''' control.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Try
            Dim c As DK_ComboBox = CType(control, DK_ComboBox)
            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer
            Dim Bytearray() As Byte

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)

                    Bytearray = IntToByte(c.ReadValue)
                    DK124_ConfigBuffer(iParameterAddress) = Bytearray(0)
                    DK124_ConfigBuffer(iParameterAddress + 1) = Bytearray(1)
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterToBuffer_CB() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this writes to the buffer; UpdateParametersGUIObjects calls it on Write.
    ''' It is the counterpart of LoadParameterFromBuffer_MK.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Try
            Dim c As DK_MaskedBoxControl = CType(control, DK_MaskedBoxControl)

            Dim CurrentParameterRow As DataRow
            Dim iParameterAddress As Integer

            For Each CurrentParameterRow In DT_ParameterControls.Rows
                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddress = CurrentParameterRow.Item(1)
                    Dim Data() As Byte
                    ' The field length comes from column 9, and exactly that many bytes are
                    ' written when the text fits.
                    ReDim Data(CInt(CurrentParameterRow.Item(9)) - 1)
                    If CurrentParameterRow.Item(2).ToString.Contains("_BX_CHAR") Then
                        Dim Bx_Char() As Char
                        Dim ReadStr As String = c.ReadValue

                        ReDim Bx_Char(Data.Length - 1)
                        ' Each character code goes into one byte at the start offset plus its
                        ' index.
                        For index = 0 To ReadStr.Length - 1

                            Bx_Char(index) = ReadStr(index)
                            DK124_ConfigBuffer(iParameterAddress + index) = AscW(Bx_Char(index))
                        Next
                        ' The rest of the field is padded with "-": a field of 8 holding "AB12"
                        ' becomes "AB12----".
                        For index = ReadStr.Length To Data.Length - 1
                            ' Text longer than the field raises at the first index past its end,
                            ' after the characters that fit have already been written.
                            Bx_Char(index) = "-"
                            DK124_ConfigBuffer(iParameterAddress + (index)) = AscW(Bx_Char(index))
                        Next
                    End If

                End If

            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterFromBuffer_MK() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this writes a channel's settings into the buffer. It packs the analyser,
    ''' KL type and volt type into one byte and stores ratio and alarm as two-byte values.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_ChnConfig(ByVal control As Control)
        Try
            Dim c As DK_ChannelConfigD430 = CType(control, DK_ChannelConfigD430)
            Dim CurrentParameterRow As DataRow
            Dim iParameterAddressSttgA As Integer
            Dim iParameterAddressSttgB As Integer
            Dim iParameterAddressSttgC As Integer
            Dim parameter4 As Byte = 0
            Dim Ratio() As Byte
            Dim Chnalarm() As Byte

            For Each CurrentParameterRow In DT_ParameterControls.Rows

                If CurrentParameterRow.Item(7) = c.Name Then
                    iParameterAddressSttgA = CurrentParameterRow.Item(1)
                    iParameterAddressSttgB = CurrentParameterRow.Item(21)
                    iParameterAddressSttgC = CurrentParameterRow.Item(22)
                    parameter4 = 0
                    ReDim Ratio(2 - 1)
                    ReDim Chnalarm(2 - 1)
                    'Save the paramter4 A value
                    parameter4 = CByte(CByte(c.ReadAnalyserNo) << 4)
                    ' KL type goes into bit 3.
                    parameter4 = CByte(CByte(parameter4) Or CByte(CByte(c.ReadKLType) << 3))
                    ' Volt type is OR'd in without masking, so it must stay within 0-3 to avoid
                    ' touching bit 2 and higher. Example: analyser 5, KL 1, volt 3 gives &H50 Or
                    ' &H08 Or &H03 = &H5B.
                    parameter4 = CByte(CByte(parameter4) Or CByte(c.ReadVoltType))
                    'Save the value
                    Ratio = IntToByte(c.ReadRatio)
                    Chnalarm = IntToByte(c.ReadChnAlarm)
                    ' The packed byte replaces the whole settings byte, so bit 2 is always written
                    ' as 0.
                    DK124_ConfigBuffer(iParameterAddressSttgA) = parameter4
                    DK124_ConfigBuffer(iParameterAddressSttgB) = Ratio(0)
                    DK124_ConfigBuffer(iParameterAddressSttgB + 1) = Ratio(1)
                    DK124_ConfigBuffer(iParameterAddressSttgC) = Chnalarm(0)
                    DK124_ConfigBuffer(iParameterAddressSttgC + 1) = Chnalarm(1)
                End If
            Next
        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_430/SaveParameterFromBuffer_ChnConfig() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that syncs every registered parameter control with the buffer. Read loads values
    ''' from the buffer into the controls, and Write saves control values into the buffer.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)

        ' Any operation value other than Read or Write does nothing.
        If operation = ParameterReadWriteOperation.Read Then

            ' Controls whose type matches none of the branches are skipped.
            For Each item As Control In ParameterControlsList  'new code for readin parameters from buffer and populate the parameters
                Dim atype As Type = item.GetType
                ' TypeOf also matches subclasses, and the first matching branch wins. If one of
                ' these control types derives from another, the branch order decides which handler
                ' runs.
                If TypeOf (item) Is DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(item)
                ElseIf TypeOf (item) Is DK_CheckBox Then
                    LoadParameterFromBuffer_CK(item)
                ElseIf TypeOf (item) Is DK_ComboBox Then
                    LoadParameterFromBuffer_CB(item)
                ElseIf TypeOf (item) Is DK_ComboControl Then
                    LoadParameterFromBuffer_CC(item)
                ElseIf TypeOf (item) Is DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(item)
                ElseIf TypeOf (item) Is DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(item)
                ElseIf TypeOf (item) Is DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(item)
                ElseIf TypeOf (item) Is DK_InputController411 Then
                    LoadParameterFromBuffer_IC(item)
                ElseIf TypeOf (item) Is DK_ScreenSelection_124 Then
                    LoadParameterFromBuffer_USS_124(item)
                ElseIf TypeOf (item) Is DK_ChannelConfigD430 Then
                    LoadParameterFromBuffer_ChannelC(item)
                End If
            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then

            ' Controls are written one after another into the shared buffer. Where two rows share
            ' a word, as with BIT checkboxes, the last writer's bits are what remain.
            For Each item As Control In ParameterControlsList   'new code for Saving parameters in to buffer / populate the buffer
                Dim atype As Type = item.GetType
                If TypeOf (item) Is DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(item)
                ElseIf TypeOf (item) Is DK_CheckBox Then
                    SaveParameterToBuffer_CK(item)
                ElseIf TypeOf (item) Is DK_ComboBox Then
                    SaveParameterToBuffer_CB(item)
                ElseIf TypeOf (item) Is DK_ComboControl Then
                    SaveParameterToBuffer_CC(item)
                ElseIf TypeOf (item) Is DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(item)
                ElseIf TypeOf (item) Is DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(item)
                ElseIf TypeOf (item) Is DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(item)
                ElseIf TypeOf (item) Is DK_InputController411 Then
                    SaveParameterToBuffer_IC(item)
                ElseIf TypeOf (item) Is DK_ScreenSelection_124 Then
                    SaveParameterToBuffer_USS_124(item)
                ElseIf TypeOf (item) Is DK_ChannelConfigD430 Then
                    SaveParameterFromBuffer_ChnConfig(item)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns length characters starting at addr, with each pair of adjacent bytes swapped. A
    ''' character at an even absolute position takes the byte after it, and one at an odd position
    ''' takes the byte before it.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        Dim DesitinationArry(length - 1) As Char
        For index = 0 To length - 1 'align the char between masterkey and bluekey
            ' Example: addr 10, length 4, with bytes 'B','A','D','C' at 10-13 gives "ABCD".
            If (addr + index) Mod 2 = 0 Then
                ' With an even addr and an odd length, the last character reads the byte at addr +
                ' length, one past the range.
                DesitinationArry(index) = ChrW(sourceArry(addr + index + 1))
            Else
                ' With an odd addr, the first character reads the byte at addr - 1, just before
                ' the range.
                DesitinationArry(index) = ChrW(sourceArry(addr + index - 1))
            End If
        Next
        Return DesitinationArry
    End Function

#End Region


End Class
End Namespace
