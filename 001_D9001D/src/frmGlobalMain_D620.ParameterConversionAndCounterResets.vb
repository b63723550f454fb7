' Moves parameter values between the form's custom controls, the byte buffer DK411_ConfigBuffer
' and the UInt16 Modbus register arrays MBRdRegBuf and MBWrRegBuf. It also switches the SCADA
' panel and lets the user set or reset device counters over Modbus. UpdateParametersGUIObjects
' picks a per-control loader or saver by control type, and each one finds its rows in
' DT_ParameterControls by control name. The byte buffer stores each 16-bit register as a low byte
' at the even index and a high byte at the odd index; the Convert* routines and the per-control
' code both use this layout. Every device write first needs UnLockDevCnfgRdPassWord to return 1.
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the combo box value into DK411_ConfigBuffer for every DT_ParameterControls row bound
    ''' to this control. Column 2 of the row picks the encoding: a single bit inside a 16-bit word,
    ''' the low two bits of a word, or a whole word.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim _DK_CB As DK_ComboBox = control
        For Each row As DataRow In DT_ParameterControls.Rows
            ' Column 7 holds the control name. If several rows carry the same name, each of them
            ' is written in turn.
            If row.Item(7) = _DK_CB.Name Then
                Dim Paddress As Integer
                Dim tmp_Data As Byte()

                'For MK_CODE_BX Paramter
                tmp_Data = New Byte(2) {}

                ' Column 1 is the byte offset of the low byte. The word's high byte sits at
                ' Paddress + 1, so the buffer must reach at least that index.
                Paddress = row.Item(1)

                ' InStr returns a position greater than zero when it finds "_BIT", so any type
                ' containing it comes here. GetBitValue then needs an exact suffix such as
                ' "_BIT3d", and any other text gives -1.
                If InStr(row.Item(2), "_BIT") Then
                    Dim intIndex1 As Integer
                    'This Section will be used for BIT encoding
                    'IntIndex tels us  BIT encoding
                    intIndex1 = CInt(DK411_ConfigBuffer(Paddress + 1)) << 8 Or _
                                CInt(DK411_ConfigBuffer(Paddress))
                    'intIndex1 will keept its value until exit so
                    'use it in SetClearBIT

                    Call SetClearBIT(intIndex1, _DK_CB.ReadValue, GetBitValue(row.Item(2)))
                    ' Example: the word is 0x00F0, bit 3 and ReadValue 1 go in, and SetClearBIT
                    ' returns 0x00F8 through its ByRef argument. Only that bit changes, and the
                    ' other 15 bits keep their values.
                    tmp_Data = IntToByte(intIndex1)
                ElseIf row.Item(2) = "_LSDLNLd" Then
                    Dim intIndex2 As Integer
                    'Terminal buffer Offset value should be zero
                    'and len can be start to end
                    'manual set, but buffer should be relative

                    intIndex2 = CInt(DK411_ConfigBuffer(Paddress + 1)) << 8 Or _
                                CInt(DK411_ConfigBuffer(Paddress))

                    'extract higher 6-bit for lower value
                    intIndex2 = intIndex2 >> 2
                    ' Shifting right and then left by 2 clears the two lowest bits and keeps the
                    ' rest. Example: 0x00FF becomes 0x00FC, and ORing a ReadValue of 1 gives
                    ' 0x00FD.
                    intIndex2 = intIndex2 << 2

                    'Less significant data
                    intIndex2 = intIndex2 Or _DK_CB.ReadValue
                    'segment in two byte for write back
                    tmp_Data = IntToByte(intIndex2)
                Else                  'Normal Assignment
                    ' Any other type replaces the whole 16-bit word with the combo's value.
                    tmp_Data = IntToByte(_DK_CB.ReadValue)
                End If

                'Assign BX_CODE byte to address in buffer
                'This assignment will be valid for all
                'Normal and bit types
                DK411_ConfigBuffer(Paddress) = tmp_Data(0)
                ' Writing element 0 at Paddress and element 1 at Paddress + 1 follows the same
                ' low-then-high order the bit branches use when they read the word.
                DK411_ConfigBuffer(Paddress + 1) = tmp_Data(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Despite the name, this copies the masked box's text into DK411_ConfigBuffer. It acts only on
    ''' rows whose type contains "_BX_CHAR", and other matching rows write nothing.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim _DK_MK As DK_MaskedBoxControl = control
        For Each row As DataRow In DT_ParameterControls.Rows
            If row.Item(7) = _DK_MK.Name Then
                Dim Paddress As Integer
                Dim tmp_Data As Byte()

                Paddress = row.Item(1)

                'Get as many bytes as indicated in excel
                'So there is no waist when writing new parameter
                'setting
                tmp_Data = New Byte(CInt(row.Item(9)) - 1) {}

                'For MK_CODE_BX Paramter
                If row.Item(2).ToString().Contains("_BX_CHAR") Then
                    ' Example: with a row length (column 9) of 8, the text "AB C" is stored as
                    ' "AB-C----".
                    Dim GCode As String = _DK_MK.ReadValue

                    'Add "-" in the rest of uniqueID buffer
                    GCode = GCode.Replace(" ", "-")

                    ' The array is sized to the row's byte count, so the text must be no longer
                    ' than that count.
                    Dim tmp_CharArray(tmp_Data.Length - 1) As Char
                    For i As Integer = 0 To GCode.Length - 1
                        tmp_CharArray(i) = GCode(i)
                        ' Each character is stored as its UTF-16 code narrowed to a byte, so only
                        ' codes 0 to 255 fit.
                        DK411_ConfigBuffer(Paddress + i) = CByte(AscW(tmp_CharArray(i)))
                    Next

                    ' Pads with "-" from the end of the text up to the row's full length, so no
                    ' stale bytes from an earlier, longer value remain.
                    For j As Integer = GCode.Length To tmp_Data.Length - 1
                        tmp_CharArray(j) = "-"c
                        DK411_ConfigBuffer(Paddress + j) = CByte(AscW(tmp_CharArray(j)))
                    Next

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the combo's selected text to one of three output labels. The label is chosen by
    ''' whatever follows the first 15 characters of the control's name, for example a trailing "2"
    ''' selects Lbl_Output_fnc_2. Any other suffix changes nothing, and a name shorter than 15
    ''' characters makes Substring throw.
    ''' </summary>
    Private Sub GetOutputTextFromControl(ByVal cntrl As Control)
        Dim _DK_CB As DK_ComboBox = cntrl
        Dim tmp_str As String
        tmp_str = _DK_CB.Name.Substring(15, _DK_CB.Name.Length - 15)

        Select Case tmp_str
            Case "1"
                Lbl_Output_fnc_1.Text = _DK_CB.GetComboBoxSelectedText
            Case "2"
                Lbl_Output_fnc_2.Text = _DK_CB.GetComboBoxSelectedText
            Case "3"
                Lbl_Output_fnc_3.Text = _DK_CB.GetComboBoxSelectedText
        End Select
    End Sub

    ''' <summary>
    ''' Works the same way for input controllers, but skips the first 24 characters of the name and
    ''' shows GetUserString in Lbl_Input_fnc_1 to 3.
    ''' </summary>
    Private Sub GetInputTextFromControl(ByVal cntrl As Control)
        Dim _DK_cb As DK_InputControllerD650 = cntrl
        Dim tmp_str As String
        tmp_str = _DK_cb.Name.Substring(24, _DK_cb.Name.Length - 24)

        Select Case tmp_str
            Case "1"
                Lbl_Input_fnc_1.Text = _DK_cb.GetUserString
            Case "2"
                Lbl_Input_fnc_2.Text = _DK_cb.GetUserString
            Case "3"
                Lbl_Input_fnc_3.Text = _DK_cb.GetUserString
        End Select
    End Sub

    ''' <summary>
    ''' Read fills every control in ParameterControlsList from the buffer, and Write stores every
    ''' control back into it. Each control goes to the first type test it matches, so a control that
    ''' matches several tests is handled only by the earliest one. Controls of any other type are
    ''' skipped.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)

        If operation = Module_DKM_411.ParameterReadWriteOperation.Read Then
            For Each CTRL As Control In ParameterControlsList
                Dim CtrlType As Type = CTRL.GetType()
                If TypeOf CTRL Is DK_IPSelectControl Then
                    LoadParameterFromBuffer_ISC(CTRL)
                ElseIf TypeOf CTRL Is DK_CheckBox Then
                    LoadParameterFromBuffer_CK(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboBox Then
                    LoadParameterFromBuffer_CB(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboControl Then
                    LoadParameterFromBuffer_CC(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboControl3 Then
                    LoadParameterFromBuffer_CC3(CTRL)
                ElseIf TypeOf CTRL Is DK_MaskedBoxControl Then
                    LoadParameterFromBuffer_MK(CTRL)
                ElseIf TypeOf CTRL Is DK_NumericUpDown Then
                    LoadParameterFromBuffer_NC(CTRL)
                ElseIf TypeOf CTRL Is DK_ScreenSelection Then
                    LoadParameterFromBuffer_USS(CTRL)
                ElseIf TypeOf CTRL Is DK_InputControllerD650 Then
                    LoadParameterFromBuffer_IC(CTRL)
                ElseIf TypeOf CTRL Is WeeklyList Then
                    LoadParameterFromBuffer_WL(CTRL)
                ElseIf TypeOf CTRL Is DK_SchedulerDK45MKII Then
                    LoadParameterFromBuffer_PS(CTRL)
                ElseIf TypeOf CTRL Is DK_InputControllerDK45MKII Then
                    LoadParameterFromBuffer_ICDK45MKII(CTRL)
                ElseIf TypeOf CTRL Is DK_SenderD650 Then
                    LoadParameterFromBuffer_SenderD650(CTRL)

                End If
            Next CTRL

        ElseIf operation = Module_DKM_411.ParameterReadWriteOperation.Write Then
            ' Mirrors the read branch type for type. Masked boxes go to
            ' SaveParameterFromBuffer_MK, which writes to the buffer.
            For Each CTRL As Control In ParameterControlsList
                Dim CtrlType As Type = CTRL.GetType()
                If TypeOf CTRL Is DK_IPSelectControl Then
                    SaveParameterToBuffer_ISC(CTRL)
                ElseIf TypeOf CTRL Is DK_CheckBox Then
                    SaveParameterToBuffer_CK(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboBox Then
                    SaveParameterToBuffer_CB(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboControl Then
                    SaveParameterToBuffer_CC(CTRL)
                ElseIf TypeOf CTRL Is DK_ComboControl3 Then
                    SaveParameterToBuffer_CC3(CTRL)
                ElseIf TypeOf CTRL Is DK_MaskedBoxControl Then
                    SaveParameterFromBuffer_MK(CTRL)
                ElseIf TypeOf CTRL Is DK_NumericUpDown Then
                    SaveParameterToBuffer_NC(CTRL)
                ElseIf TypeOf CTRL Is DK_ScreenSelection Then
                    SaveParameterToBuffer_USS(CTRL)
                ElseIf TypeOf CTRL Is DK_InputControllerD650 Then
                    SaveParameterToBuffer_IC(CTRL)
                ElseIf TypeOf CTRL Is WeeklyList Then
                    SaveParameterToBuffer_WL(CTRL)
                ElseIf TypeOf CTRL Is DK_SchedulerDK45MKII Then
                    SaveParameterToBuffer_PS(CTRL)
                ElseIf TypeOf CTRL Is DK_InputControllerDK45MKII Then
                    SaveParameterToBuffer_ICDK45MKII(CTRL)
                ElseIf TypeOf CTRL Is DK_SenderD650 Then
                    SaveParameterToBuffer_SenderD650(CTRL)
                End If
            Next CTRL
        End If
    End Sub

    ''' <summary>
    ''' Reloads only MK_Cntrl_UniqueID and IPS_Cntrl_NetworkIP from the buffer. A Write operation
    ''' does nothing here, and any exception is swallowed, so a failed load leaves the control as it
    ''' was.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        Try
            If operation = Module_DKM_411.ParameterReadWriteOperation.Read Then
                For Each CTRL As Control In ParameterControlsList
                    If TypeOf CTRL Is DK_MaskedBoxControl Then
                        If CTRL.Name = "MK_Cntrl_UniqueID" Then
                            LoadParameterFromBuffer_MK(CTRL)
                        End If
                    ElseIf TypeOf CTRL Is DK_IPSelectControl Then
                        If CTRL.Name = "IPS_Cntrl_NetworkIP" Then
                            LoadParameterFromBuffer_ISC(CTRL)
                        End If
                    End If
                Next CTRL
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads characters whose bytes are swapped within each 16-bit register: an even index takes
    ''' its next byte and an odd index takes its previous one. Example: addr 4 and length 4 read
    ''' indices 5, 4, 7 and 6.
    ''' </summary>
    Private Function AlignReadChar(ByRef sourceArry As Byte() _
                                   , ByVal addr As Integer _
                                   , ByVal length As Integer) As Char()
        Dim tmpCharArray(length - 1) As Char
        For i As Integer = 0 To length - 1
            If (addr + i) Mod 2 = 0 Then
                tmpCharArray(i) = ChrW(sourceArry(addr + i + 1))
            Else
                tmpCharArray(i) = ChrW(sourceArry(addr + i - 1))
            End If

        Next

        Return tmpCharArray
    End Function

    ''' <summary>
    ''' The inverse of AlignReadChar: the character for an even index goes to index + 1, and one for
    ''' an odd index goes to index - 1. So text written here reads back unchanged through
    ''' AlignReadChar at the same addr.
    ''' </summary>
    Private Sub AllignWriteChar(ByRef sourceArry As Byte() _
                                , ByVal charArry As Char() _
                                        , ByVal addr As Integer _
                                        , ByVal Length As Integer)
        For i As Integer = 0 To Length - 1
            If (addr + i) Mod 2 = 0 Then
                sourceArry(addr + i + 1) = CByte(AscW(charArry(i)))
            Else
                sourceArry(addr + i - 1) = CByte(AscW(charArry(i)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike AlignReadChar, this reads the bytes in plain order without swapping and returns them
    ''' as a String.
    ''' </summary>
    Private Function GetCharArrayFromBuffer(ByRef sourceArry As Byte() _
                                   , ByVal addr As Integer _
                                   , ByVal Length As Integer) As String
        Dim tmpCharArray As String = ""

        For i As Integer = 0 To Length - 1
            tmpCharArray += ChrW(sourceArry(addr + i))
        Next

        Return tmpCharArray
    End Function

    ''' <summary>
    ''' Splits each register of MBRdRegBuf into two bytes: the high byte goes to 2i + 1 and the low
    ''' byte to 2i. MBRdRegBuf must hold at least half as many entries as the buffer has bytes.
    ''' </summary>
    Private Sub ConvertParametersToByte()
        'Latest update
        'Move as many Modbus registers as can in Buffer
        Dim BufLen As Integer = 0
        ' For an even length n this gives n/2 - 1, so every byte is filled. For example, 200 bytes
        ' give i from 0 to 99.
        BufLen = (DK411_ConfigBuffer.Length / 2D) - 1

        For i As Integer = 0 To BufLen
            DK411_ConfigBuffer(i * 2 + 1) = CByte(MBRdRegBuf(i) >> 8)
            DK411_ConfigBuffer(i * 2) = CByte(MBRdRegBuf(i) And 255)
        Next
    End Sub

    ''' <summary>
    ''' Same conversion as ConvertParametersToByte, but fills DK411_ConfigBuffer2 from the same
    ''' MBRdRegBuf.
    ''' </summary>
    Private Sub ConvertParametersToByte_2()
        'Latest update
        'Move as many Modbus registers as can in Buffer
        Dim BufLen As Integer = 0
        BufLen = (DK411_ConfigBuffer2.Length / 2D) - 1
        For i As Integer = 0 To BufLen
            DK411_ConfigBuffer2(i * 2 + 1) = CByte(MBRdRegBuf(i) >> 8)
            DK411_ConfigBuffer2(i * 2) = CByte(MBRdRegBuf(i) And 255)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds registers from byte pairs into MBWrRegBuf, with the odd byte as the high half.
    ''' Example: bytes 0x34 at 2i and 0x12 at 2i + 1 give 0x1234, so this undoes
    ''' ConvertParametersToByte.
    ''' </summary>
    Private Sub ConvertParametersToInt()
        'Latest update
        Dim BufLen As Integer = 0
        BufLen = (DK411_ConfigBuffer.Length / 2D) - 1
        For i As Integer = 0 To BufLen
            MBWrRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer(i * 2 + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(i * 2))
        Next
    End Sub

    ''' <summary>
    ''' Same rebuild as ConvertParametersToInt, but it writes back into MBRdRegBuf. This keeps the
    ''' read registers in step with edits made in the byte buffer.
    ''' </summary>
    Private Sub ConvertParametersToIntMBRdRegBuf()
        'Latest update
        Dim BufLen As Integer = 0
        BufLen = (DK411_ConfigBuffer.Length / 2D) - 1
        For i As Integer = 0 To BufLen
            MBRdRegBuf(i) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer(i * 2 + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(i * 2))
        Next
    End Sub

    ''' <summary>
    ''' Copies every element of RdReg by index, so WrReg must be at least as long as RdReg.
    ''' </summary>
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)
        For i As Integer = 0 To UBound(RdReg, 1)
            WrReg(i) = RdReg(i)
        Next
    End Sub

    ''' <summary>
    ''' Sets the bit when setVal is above zero and clears it otherwise, so 0 or a negative value
    ''' both clear. Example: for Bit 3, MaskBit is 0x0008 and UnMaskBit is 0xFFF7, so 0x00F8 cleared
    ''' gives 0x00F0. Bit must be between 0 and 15 to land inside the UInt16.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)
        Dim UnMaskBit As UInt16
        Dim MaskBit As UInt16

        MaskBit = CUShort(1 << Bit)
        UnMaskBit = CUShort(&HFFFF Xor MaskBit)

        If setVal > 0 Then
            dstVal = dstVal Or MaskBit
        Else
            dstVal = dstVal And UnMaskBit
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 when the bit is set in srcVal and 0 otherwise, reading the same positions that
    ''' SetClearBIT writes.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer
        Dim RetVal As Integer = 0
        Dim UnMaskBit As UInt16
        Dim MaskBit As UInt16

        MaskBit = CUShort(1 << Bit)
        UnMaskBit = CUShort(&HFFFF Xor MaskBit)

        If (srcVal And MaskBit) > 0 Then
            'Its set
            RetVal = 1
        End If

        Return RetVal
    End Function

    ''' <summary>
    ''' Maps a "_BITnd" type suffix to a bit number. Any text not listed returns -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer
        Dim intBit As Integer = -1

        Select Case str
            Case "_BIT0d"
                intBit = 0
            Case "_BIT1d"
                intBit = 1
            Case "_BIT2d"
                intBit = 2
            Case "_BIT3d"
                intBit = 3
            Case "_BIT4d"
                intBit = 4
            Case "_BIT5d"
                intBit = 5
            Case "_BIT6d"
                intBit = 6
            Case "_BIT7d"
                intBit = 7
            Case "_BIT8d"
                intBit = 8
            Case "_BIT9d"
                intBit = 9
            Case "_BIT10d"
                intBit = RqstEvntScd
            Case "_BIT11d"
                intBit = 11
            Case "_BIT12d"
                intBit = 12
            Case "_BIT13d"
                intBit = 13
            Case "_BIT14d"
                intBit = 14
            Case "_BIT15d"
                intBit = 15
            Case Else
                intBit = -1
        End Select

        Return intBit
    End Function

    ''' <summary>
    ''' Returns column 2 of the first "ParameterCollection" row whose column 1 equals Str. It
    ''' returns -1 when no row matches, so callers must check for -1 before using the value as an
    ''' index.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer

        Dim p_address As Integer = -1

        For Each row As DataRow In DT_Config.Tables("ParameterCollection").Rows

            If row.Item(1) = Str Then
                p_address = row.Item(2)
                Return p_address
            End If

        Next

        Return p_address
    End Function

#Region "New Scada Page"

    ''' <summary>
    ''' Rechecks the SCADA view each time the user changes the left tab.
    ''' </summary>
    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    ''' <summary>
    ''' Tab 0 shows the SCADA panel and keeps the timer running, while any other tab shows the main
    ''' panel, stops the timer and removes the ReadScadaValues job. So the timer ends up enabled
    ''' only on tab 0.
    ''' </summary>
    Private Sub CheckIfScadaPanelSelected()

        'This local timer will be disabed in ScadaTimer_Tick function
        'only if scada page is active and parameters will be updated in GUI in this case 
        Tmr_Scada.Enabled = True

        If (Main_TabLeft.SelectedIndex = 0) Then

            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False

            Tmr_Scada.Enabled = True

            ' VB's And evaluates all three operands even when ConnectStatus is False. The job is
            ' queued only when the device is connected, DevTypInfo(0) differs from &HDC70 and
            ' CancelMonitoring is True.
            If ConnectStatus And (DevTypInfo(0) <> &HDC70) And ConnectionDataPack.CancelMonitoring Then
                AddJob(Jobs.ReadScadaValues, 0, True)
            End If
        Else

            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True

            Tmr_Scada.Enabled = False

            RemoveJob(Jobs.ReadScadaValues)
        End If

    End Sub


    ''' <summary>
    ''' Reinterprets the 16 bits as a signed two's-complement value. Example: 0xFFFE (65534) becomes
    ''' 65534 - 65536 = -2, while values up to 0x7FFF keep their value.
    ''' </summary>
    Shared Function UShortToShort(ByVal u As UInt16) As Int16
        If u > &H7FFF Then
            Return CType(u - &H10000, Int16)
        Else
            Return CType(u, Int16)
        End If
    End Function
    ''' <summary>
    ''' Asks the user for a counter value, multiplies it by tmpMultiply and writes it to the counter
    ''' register tmpAddr. Every outcome, including an exception, ends in a message box.
    ''' </summary>
    Private Sub Write_CounterValue(ByVal tmpMultiply As Integer, ByVal tmpAddr As UInt16)

        Try
            Dim NewCounterVal As UInt32 = 0
            Dim InputStr As String
            ' InputBox returns an empty string when cancelled, which fails IsNumeric and shows the
            ' non-numeric message.
            InputStr = InputBox("Set Counter Value :", "Rainbow Plus", "")

            If IsNumeric(InputStr) Then
                If IsUint32(InputStr) Then

                    UInt32.TryParse(InputStr, NewCounterVal)
                    ' The product is Long. Above UInt32.MaxValue the conversion throws
                    ' OverflowException, and the Catch reports the update as failed.
                    If Write_CounterValueUint32(NewCounterVal * tmpMultiply, tmpAddr) Then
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
        Catch ex As Exception
            MsgBox("Counter Value Update Failed")
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only if the unlock, the two-register write at 4096 and the write at Addr all
    ''' succeed (return 1), and any exception gives False.
    ''' </summary>
    Private Function Write_CounterValueUint32(ByVal CVal As UInt32, ByVal Addr As UInt16) As Boolean
        ' Each step runs only when the previous one returned 1, so a failed unlock or write stops
        ' the sequence and returns False.
        Try
            Dim result As Integer = UnLockDevCnfgRdPassWord()

            If result = 1 Then

                ' Splits the value into two registers with the low word first. Example: 70000
                ' (0x00011170) puts 0x1170 in MBWrRegBuf(0) and 0x0001 in MBWrRegBuf(1).
                MBWrRegBuf(1) = CType((CVal >> 16) And &HFFFF, UInt16)
                MBWrRegBuf(0) = CType(CVal And &HFFFF, UInt16)
                SetMBVars(4096, 2, 1)
                result = Glb_WriteMultiRegister()

                If result = 1 Then
                    ' After the value has been written at 4096, the fixed word &HAAAA is written
                    ' as a single register at the counter's own address.
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(Addr, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Write_CounterValueUint32 = True
                    Else
                        Write_CounterValueUint32 = False
                    End If
                Else
                    Write_CounterValueUint32 = False
                End If
            Else
                Write_CounterValueUint32 = False
            End If

        Catch ex As Exception
            Write_CounterValueUint32 = False
        End Try

    End Function

    ''' <summary>
    ''' Each Set button passes the same RqstEvntScd multiplier and its own register address. The
    ''' first group uses 16392 to 16395 and the second group 16397 to 16400.
    ''' </summary>
    Private Sub Btn_Counters_kWImp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16392)
    End Sub

    Private Sub Btn_Counters_kWExp1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16393)
    End Sub

    Private Sub Btn_Counters_kVArInd1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16394)
    End Sub

    Private Sub Btn_Counters_kVArCap1_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16395)
    End Sub

    Private Sub Btn_Counters_kWImp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16397)
    End Sub

    Private Sub Btn_Counters_kWExp2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16398)
    End Sub

    Private Sub Btn_Counters_kVArInd2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16399)
    End Sub

    Private Sub Btn_Counters_kVArCap2_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Write_CounterValue(RqstEvntScd, 16400)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then writes the values 92 to 106 one after another to register 16387.
    ''' </summary>
    Private Sub Btn_Reset_MinCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If MessageBox.Show("This Action will reset Minimum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If ResetCounters(16387, 15, 92) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the unlock, writes cCount single registers to the same Addr, with values running from
    ''' startIndx to startIndx + cCount - 1. It returns False at the first failed write and leaves
    ''' the earlier writes applied. A cCount of 0 writes nothing and returns True.
    ''' </summary>
    Private Function ResetCounters(ByVal Addr As Integer,
                                   ByVal cCount As Integer,
                                   ByVal startIndx As Integer) As Boolean

        Dim result As Integer = UnLockDevCnfgRdPassWord()

        If result = 1 Then
            Dim i As Integer = 0

            For i = 0 To cCount - 1
                MBRegisterDataVar = CUShort(i + startIndx)
                SetMBVars(Addr, 1, 1)
                If Not (Glb_WriteSingleRegister() = 1) Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same as the minimum reset, but the values written to 16387 run from 107 to 121.
    ''' </summary>
    Private Sub Btn_Reset_MaxCounters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Maximum values, Are you sure?", "Rainbow Plus", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            If ResetCounters(16387, 15, 107) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counter Reset Failed")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Confirms, then writes &amp;H2694 to register 16404 through ResetMinMaxDemands.
    ''' </summary>
    Private Sub Btn_ResetMinMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset Min , Max  values, Are you sure?" _
                           , "Rainbow Plus" _
                           , MessageBoxButtons.YesNo) = DialogResult.Yes Then

            If ResetMinMaxDemands(16404) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Confirms, then writes &amp;H2694 to register 16403 through ResetMinMaxDemands.
    ''' </summary>
    Private Sub Btn_ResetDemands_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MessageBox.Show("This Action will reset  Demands values, Are you sure?" _
                           , "Rainbow Plus" _
                           , MessageBoxButtons.YesNo) = DialogResult.Yes Then

            If ResetMinMaxDemands(16403) Then
                MessageBox.Show("All Counters Succesfully Reset")
            Else
                MessageBox.Show("Counters Reset Failed")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Unlocks the device, then writes the fixed word &amp;H2694 to Addr. The result comes back as
    ''' a boxed Boolean that the callers' If statements convert back.
    ''' </summary>
    Private Function ResetMinMaxDemands(ByVal Addr As Integer) As Object

        Dim result As Integer = UnLockDevCnfgRdPassWord()

        If result = 1 Then
            MBRegisterDataVar = &H2694
            SetMBVars(Addr, 1, 1)
            If Glb_WriteSingleRegister() = 1 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function


#End Region

End Class
End Namespace
