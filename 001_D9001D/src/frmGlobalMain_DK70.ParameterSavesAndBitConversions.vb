' Moves parameter values between the form's editing controls and the byte image
' DK411_ConfigBuffer, and between that image and 16-bit register arrays.
' UpdateParametersGUIObjects walks ParameterControlsList and hands each control, by its type, to a
' Load or Save routine. Each Save routine looks up rows of DT_ParameterControls whose column 7
' equals the control's name and writes at the byte offset in column 1. ConvertParametersToByte
' unpacks MBRdRegBuf into the buffer two bytes per register, low byte at the even offset, and
' ConvertParametersToInt packs the buffer from register 128 onward back into MBWrRegBuf. The
' remaining routines handle bit masks, byte-swapped text, the SCADA tab and signed 16-bit
' conversion.
Imports DK_MultiControls
Imports System.Math
Imports System.IO.Ports

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form


    '----------------------------------------------------------------
    '               Save To Buffer_
    '----------------------------------------------------------------
    Private Sub SaveParameterToBuffer_BS(ByVal control As Control)

        ' The cast throws if the control is not a DK_ButtonSender; the dispatcher only calls this
        ' for that type.
        Dim BSControl As DK_ButtonSender = CType(control, DK_ButtonSender)

        ' Every row naming this control is written, so several rows with the same name each get
        ' the same 64 bytes at their own address.
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows

            If row(7) = BSControl.Name Then
                Dim DKCntrlAddr As Integer = row(1)
                Dim i As Integer
                Dim StarffingKey As Byte = 0
                ' Maps the sensor label in column 4 to the first index of SndTableDK; a label not
                ' listed leaves the key at 0, the same table as "Temp Sensor-1".
                Select Case row(4)
                    Case "Press Sensor-1"
                        StarffingKey = 4
                    Case "Press Sensor-2"
                        StarffingKey = 5
                    Case "Press Sensor-3"
                        StarffingKey = 6
                    Case "Press Sensor-4"
                        StarffingKey = 7
                    Case "Temp Sensor-1"
                        StarffingKey = 0
                    Case "Temp Sensor-2"
                        StarffingKey = 1
                    Case "Temp Sensor-3"
                        StarffingKey = 2
                    Case "Temp Sensor-4"
                        StarffingKey = 3
                    Case "PT100 Temp Sensor"
                        StarffingKey = 8
                    Case Else

                End Select
                ' Copies the 16 value pairs of the chosen sensor into ModBusRam.SndUsr_DefineDK
                ' before they are packed below.
                For i = 0 To 15
                    Dim sv As Double = SndTableDK(StarffingKey, i, 0)
                    Dim vv As Double = SndTableDK(StarffingKey, i, 1)
                    ModBusRam.SndUsr_DefineDK(i, 0) = sv
                    ModBusRam.SndUsr_DefineDK(i, 1) = vv
                Next
                For i = 0 To 15

                    ' Assigning the Double to an Integer rounds half to even, so 2.5 becomes 2 and
                    ' 3.5 becomes 4.
                    Dim Temp As Integer = ModBusRam.SndUsr_DefineDK(i, 0)
                    Dim MB() As Byte = IntToByte(Temp)
                    ' Each point takes 4 bytes, two for column 0 and two for column 1; with
                    ' address 100, point i = 3 fills bytes 112 to 115.
                    DK411_ConfigBuffer(DKCntrlAddr + 4 * i) = MB(0)
                    DK411_ConfigBuffer(DKCntrlAddr + 4 * i + 1) = MB(1)

                    Temp = ModBusRam.SndUsr_DefineDK(i, 1)
                    MB = IntToByte(Temp)
                    DK411_ConfigBuffer(DKCntrlAddr + 4 * i + 2) = MB(0)
                    DK411_ConfigBuffer(DKCntrlAddr + 4 * i + 3) = MB(1)

                Next
            End If
        Next
    End Sub
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)

        Dim ISCntrl As DK_IPSelectControl = CType(control, DK_IPSelectControl)
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                ' Every other matching row gets the four bytes of ByteValue in order, starting at
                ' the row's address.
                If row(7) <> "IPS_Cntrl_NetworkIP1_RO" Then   'Don't Set Rom Value
                    Dim CntrlAddr As Integer = row(1)
                    Dim CntrlValue() As Byte = ISCntrl.ByteValue
                    DK411_ConfigBuffer(CntrlAddr) = CntrlValue(0)
                    DK411_ConfigBuffer(CntrlAddr + 1) = CntrlValue(1)
                    DK411_ConfigBuffer(CntrlAddr + 2) = CntrlValue(2)
                    DK411_ConfigBuffer(CntrlAddr + 3) = CntrlValue(3)
                End If
            End If
        Next row
    End Sub
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim MKCntrl As DK_NumericUpDown = CType(control, DK_NumericUpDown)
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows

            If row(7) = MKCntrl.Name Then
                Dim CntrlAddr As Integer = row(1)
                ' Only the first two bytes from IntToByte are stored, so the value occupies one
                ' 16-bit slot at CntrlAddr.
                Dim CntrlValue() As Byte = IntToByte(MKCntrl.ReadValue)
                DK411_ConfigBuffer(CntrlAddr) = CntrlValue(0)
                DK411_ConfigBuffer(CntrlAddr + 1) = CntrlValue(1)

            End If
        Next row
    End Sub
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim CKCntrl As DK_CheckBox = CType(control, DK_CheckBox)

        For Each row As System.Data.DataRow In DT_ParameterControls.Rows

            If row(7) = CKCntrl.Name Then
                Dim Bit As Integer  'Bit Position

                Dim Addr As Integer = row(1)
                ' A type string containing "BIT" means the checkbox owns one bit of the 16-bit
                ' word at Addr. The word is read, changed and written back, so the other 15 bits
                ' keep their values.
                If row(2).ToString.Contains("BIT") Then

                    Bit = GetBitValue(row(2))
                    Dim Value As Integer = CKCntrl.ParameterValue
                    ' The current word is rebuilt from the two buffer bytes so that SetClearBIT
                    ' can change just the one bit.
                    Dim Temp As UInt16 = BytesToUshort(DK411_ConfigBuffer((Addr)), DK411_ConfigBuffer((Addr) + 1))
                    SetClearBIT(Temp, Value, Bit)
                    Dim CntrlValue() As Byte = IntToByte(Temp)
                    DK411_ConfigBuffer(Addr) = CntrlValue(0)
                    DK411_ConfigBuffer(Addr + 1) = CntrlValue(1)

                Else
                    ' Without a bit marker the checkbox value fills the whole two-byte slot.
                    Dim CntrlValue() As Byte = IntToByte(CKCntrl.ParameterValue)
                    DK411_ConfigBuffer(Addr) = CntrlValue(0)
                    DK411_ConfigBuffer(Addr + 1) = CntrlValue(1)

                End If
            End If
        Next row
    End Sub
    Private Sub SaveParameterToBuffer_PS(ByVal control As Control)
        Dim PSCntrl As DK_SchedulerDK70 = CType(control, DK_SchedulerDK70)
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows
            If row(7) = PSCntrl.Name Then
                Dim Addr As Integer = row(1)
                Dim Ss As DK_SchedulerDK70.StructScheduler = New DK_SchedulerDK70.StructScheduler
                Ss = PSCntrl.ParameterStruct

                ' Start and stop pressures are scaled by 10 into one byte each, so 2.5 is stored
                ' as 25. The day is stored as its index in Days, followed by hour, minute and
                ' duration, six bytes in all.
                DK411_ConfigBuffer(Addr) = (Ss.StrtPress * 10)
                DK411_ConfigBuffer(Addr + 1) = Array.IndexOf(Days, Ss.SchDay)
                DK411_ConfigBuffer(Addr + 2) = Ss.SchHour
                DK411_ConfigBuffer(Addr + 3) = Ss.SchMin
                DK411_ConfigBuffer(Addr + 4) = Ss.SchDur
                DK411_ConfigBuffer(Addr + 5) = (Ss.StpPress * 10)

            End If
        Next row
    End Sub
    Private Sub SaveParameterToBuffer_WL(ByVal control As Control)
        Dim WLCntrl As WeeklyList = CType(control, WeeklyList)
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows
            If row(7) = WLCntrl.Name Then
                Dim Addr As Integer = row(1)
                Dim j As Byte

                ' ParameterDayIndx must be set before ParameterValue is read, because it selects
                ' which day's value is returned. Each of the 7 days takes 4 bytes; day j = 2 fills
                ' Addr + 8 to Addr + 11.
                For j = 0 To 6
                    WLCntrl.ParameterDayIndx = j
                    Dim ParameterValue As Integer = WLCntrl.ParameterValue
                    Dim ByteArray() As Byte = IntToByte1(ParameterValue)
                    DK411_ConfigBuffer(Addr + (j * 4)) = ByteArray(0)
                    DK411_ConfigBuffer(Addr + 1 + (j * 4)) = ByteArray(1)
                    DK411_ConfigBuffer(Addr + 2 + (j * 4)) = ByteArray(2)
                    DK411_ConfigBuffer(Addr + 3 + (j * 4)) = ByteArray(3)

                Next j

            End If
        Next row
    End Sub
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)

        Dim CBCntrl As DK_ComboBox = CType(control, DK_ComboBox)
        For Each row As System.Data.DataRow In DT_ParameterControls.Rows

            If row(7) = CBCntrl.Name Then
                Dim CntrlAddr As Integer = row(1)
                ' The combo box value is written as a two-byte slot, like the numeric control.
                Dim CntrlValue() As Byte = IntToByte(CBCntrl.ReadValue)
                DK411_ConfigBuffer(CntrlAddr) = CntrlValue(0)
                DK411_ConfigBuffer(CntrlAddr + 1) = CntrlValue(1)

            End If
        Next row
    End Sub

    '----------------------------------------------------------------
    '           Save To Buffer_MK
    '----------------------------------------------------------------

    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim MKCntrl As DK_MaskedBoxControl = CType(control, DK_MaskedBoxControl)

        For Each row As System.Data.DataRow In DT_ParameterControls.Rows
            If row(7) = MKCntrl.Name Then

                Dim Addr As Integer = row(1)
                ' Column 9 gives the field length in bytes; the array is used only for that
                ' length.
                Dim TmpByteArry(row(9) - 1) As Byte
                ' Only rows typed _BX_CHAR are written; other masked-box rows leave the buffer
                ' unchanged.
                If row(2).ToString.Contains("_BX_CHAR") Then
                    Dim Str As String
                    Str = MKCntrl.ReadValue
                    ' Spaces become '-' and the tail is padded with '-', so the whole field is
                    ' always written. With length 8, "AB C" is stored as "AB-C----".
                    Str = Str.Replace(" ", "-")
                    Dim temArry(TmpByteArry.Length - 1) As Char
                    Dim i As Integer
                    For i = 0 To Str.Length - 1
                        temArry(i) = Str(i)
                        ' Each character goes into one byte at Addr + i, with no byte swapping
                        ' inside words.
                        DK411_ConfigBuffer(Addr + i) = AscW(temArry(i))
                    Next
                    For i = Str.Length To TmpByteArry.Length - 1
                        temArry(i) = "-"
                        DK411_ConfigBuffer(Addr + i) = AscW(temArry(i))
                    Next
                End If
            End If

        Next row
    End Sub

    '----------------------------------------------------------------
    '           Update parameter Control Objects_411
    '----------------------------------------------------------------
    Private Sub UpdateParametersGUIObjects(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        ' Read copies buffer values into controls and Write copies control values into the buffer.
        ' For each control only the first matching type branch runs, and controls of any other
        ' type are skipped.
        If operation = ParameterReadWriteOperation.Read Then
            For Each control As Control In ParameterControlsList

                Dim Type As Type = control.GetType()
                If TypeOf control Is DK_IPSelectControl Then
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
                ElseIf TypeOf control Is WeeklyList Then
                    LoadParameterFromBuffer_WL(control)
                ElseIf TypeOf control Is DK_SchedulerDK70 Then
                    LoadParameterFromBuffer_PS(control)
                ElseIf TypeOf control Is DK_InputControllerDK70 Then
                    LoadParameterFromBuffer_ICDK70(control)
                ElseIf TypeOf control Is DK_ButtonSender Then
                    LoadParameterFromBuffer_BS(control)
                End If


            Next control
        ElseIf operation = ParameterReadWriteOperation.Write Then
            For Each control As Control In ParameterControlsList
                Dim Type As Type = control.GetType()
                If TypeOf control Is DK_IPSelectControl Then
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
                ElseIf TypeOf control Is WeeklyList Then
                    SaveParameterToBuffer_WL(control)
                ElseIf TypeOf control Is DK_SchedulerDK70 Then
                    SaveParameterToBuffer_PS(control)
                ElseIf TypeOf control Is DK_InputControllerDK70 Then
                    SaveParameterToBuffer_ICDK70(control)
                ElseIf TypeOf control Is DK_ButtonSender Then
                    SaveParameterToBuffer_BS(control)
                End If
            Next control
        End If
    End Sub
    ''' <summary>
    ''' Reloads only two named controls from the buffer. Any exception ends the loop and is
    ''' discarded, leaving the remaining controls unloaded.
    ''' </summary>
    Private Sub UpdateParametersGUIObjects_2(ByVal operation As Module_DKM_411.ParameterReadWriteOperation)
        Try

            If operation = ParameterReadWriteOperation.Read Then
                For Each control As Control In ParameterControlsList

                    If TypeOf control Is DK_MaskedBoxControl Then
                        If control.Name = "MK_Cntrl_UniqueID" Then LoadParameterFromBuffer_MK(control)
                    ElseIf TypeOf control Is DK_IPSelectControl Then
                        If control.Name = "IPS_Cntrl_NetworkIP" Then LoadParameterFromBuffer_ISC(control)
                    End If


                Next control
            End If

        Catch ex As Exception
        End Try
    End Sub

    '----------------------------------------------------------------
    '               Utility Functions_411
    '----------------------------------------------------------------
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()

        ' Swaps the bytes within each 16-bit word while reading: an even address reads the next
        ' byte and an odd one reads the previous byte. With addr 10 and length 3, the characters
        ' come from bytes 11, 10 and 13.
        Dim charArry(length - 1) As Char
        For i = 0 To length - 1
            If (addr + i) Mod 2 = 0 Then
                charArry(i) = ChrW(sourceArry(addr + i + 1))
            Else
                charArry(i) = ChrW(sourceArry(addr + i - 1))
            End If

        Next i

        AlignReadChar = charArry

    End Function
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)

        ' Mirrors AlignReadChar for writing; with addr 5 and length 2, the characters go to bytes
        ' 4 and 7.
        For i = 0 To Length - 1
            If (addr + i) Mod 2 = 0 Then
                sourceArry(addr + i + 1) = AscW(charArry(i))
            Else
                sourceArry(addr + i - 1) = AscW(charArry(i))
            End If
        Next i

    End Sub
    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String

        GetCharArrayFromBuffer = ""
        ' Reads one character per byte in plain order, without the swapping done by AlignReadChar.
        For i = 0 To Length - 1
            GetCharArrayFromBuffer &= ChrW(sourceArry(addr + i))
        Next i

    End Function
    Private Sub ConvertParametersToByte()

        ' Runs once per register covering half the buffer length. Register value 0x1234 becomes
        ' byte 0x34 at offset 2i and 0x12 at offset 2i + 1, so MBRdRegBuf must have at least that
        ' many entries.
        For i As Integer = 0 To CInt(DK411_ConfigBuffer.Length / 2D - 1)
            DK411_ConfigBuffer((i * 2) + 1) = CType(MBRdRegBuf(i) >> 8, Byte)
            DK411_ConfigBuffer(i * 2) = CType(MBRdRegBuf(i) And CUShort(255), Byte)
        Next

    End Sub
    Private Sub ConvertParametersToByte_2()

        ' Same unpacking into DK411_ConfigBuffer2, from the same MBRdRegBuf.
        For i As Integer = 0 To CInt(DK411_ConfigBuffer2.Length / 2D - 1)
            DK411_ConfigBuffer2((i * 2) + 1) = CType(MBRdRegBuf(i) >> 8, Byte)
            DK411_ConfigBuffer2(i * 2) = CType(MBRdRegBuf(i) And CUShort(255), Byte)
        Next

    End Sub
    Private Sub ConvertParametersToInt()

        ' Packing starts at register 128, which is byte 256, and stores into MBWrRegBuf from index
        ' 0. A 512-byte buffer gives registers 128 to 255, that is MBWrRegBuf(0) to
        ' MBWrRegBuf(127).
        For i As Integer = 128 To CInt(DK411_ConfigBuffer.Length / 2D - 1)
            MBWrRegBuf(i - 128) = Convert.ToUInt16(Convert.ToUInt16(DK411_ConfigBuffer((i * 2) + 1)) << 8) Or Convert.ToUInt16(DK411_ConfigBuffer(i * 2))
        Next

    End Sub
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UShort, ByRef WrReg() As UShort)
        ' Copies UBound(RdReg) + 1 entries, so WrReg must be at least as long as RdReg.
        For i As Integer = 0 To UBound(RdReg)
            WrReg(i) = RdReg(i)
        Next
    End Sub

    ''' <summary>
    ''' A positive setVal sets the bit, and zero or a negative value clears it. For Bit 3 the mask
    ''' is 0x0008 and the clearing mask is 0xFFF7.
    ''' </summary>
    Private Sub SetClearBIT(ByRef dstVal As UInt16, ByVal setVal As Integer, ByVal Bit As Integer)

        Dim Mask As UInt16 = 1 << Bit
        Dim NMask As UInt16 = UInt16.MaxValue Xor Mask
        If setVal > 0 Then dstVal = dstVal Or Mask Else dstVal = dstVal And NMask

    End Sub
    ''' <summary>
    ''' Returns 1 when the bit is set in srcVal, otherwise 0.
    ''' </summary>
    Private Function GetBitParameterValue(ByRef srcVal As UInt16, ByVal Bit As Integer) As Integer

        GetBitParameterValue = 0
        Dim Mask As UInt16 = 1 << Bit
        Dim NMask As UInt16 = UInt16.MaxValue Xor Mask
        If (srcVal And Mask) > 0 Then GetBitParameterValue = 1

    End Function
    ''' <summary>
    ''' Needs an exact label from "_BIT0d" to "_BIT15d"; any other text, such as "_BIT3" without the
    ''' d, returns -1.
    ''' </summary>
    Private Function GetBitValue(ByVal str As String) As Integer

        Select Case str

            Case "_BIT0d"
                GetBitValue = 0
            Case "_BIT1d"
                GetBitValue = 1
            Case "_BIT2d"
                GetBitValue = 2
            Case "_BIT3d"
                GetBitValue = 3
            Case "_BIT4d"
                GetBitValue = 4
            Case "_BIT5d"
                GetBitValue = 5
            Case "_BIT6d"
                GetBitValue = 6
            Case "_BIT7d"
                GetBitValue = 7
            Case "_BIT8d"
                GetBitValue = 8
            Case "_BIT9d"
                GetBitValue = 9
            Case "_BIT10d"
                GetBitValue = 10
            Case "_BIT11d"
                GetBitValue = 11
            Case "_BIT12d"
                GetBitValue = 12
            Case "_BIT13d"
                GetBitValue = 13
            Case "_BIT14d"
                GetBitValue = 14
            Case "_BIT15d"
                GetBitValue = 15
            Case Else
                GetBitValue = -1
        End Select

    End Function
    ''' <summary>
    ''' Looks up column 1 of the ParameterCollection table and returns column 2 of the first match,
    ''' or -1 if no row matches.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer

        GetParameterAddress = -1
        For Each row As System.Data.DataRow In DT_Config.Tables("ParameterCollection").Rows

            If row(1) = Str Then
                GetParameterAddress = row(2)
                Return GetParameterAddress
            End If

        Next row

    End Function

    Private Sub Main_TabLeft_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub
    Private Sub CheckIfScadaPanelSelected()
        ' The timer is enabled on entry and then set again by the branch below, ending on only for
        ' tab 0.
        Tmr_Scada.Enabled = True
        ' Tab 0 shows the SCADA panel and always adds job 4. Job 1 is added only when connected,
        ' DevTypInfo(0) equals 56432 and monitoring is cancelled. Any other tab shows the main
        ' panel and removes job 1.
        If Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Scada.Visible = True
            Pnl_Main.Visible = False
            Tmr_Scada.Enabled = True
            If ConnectStatus And
                (DevTypInfo(0) = 56432) And
                ConnectionDataPack.CancelMonitoring Then

                AddJob(1, 0, True)

            End If
            AddJob(4, 1, False)
        Else
            Pnl_Scada.Visible = False
            Pnl_Main.Visible = True
            Tmr_Scada.Enabled = False
            RemoveJob(1)
        End If
    End Sub


    Public Shared Function UShortToShort(ByVal u As UInt16) As Int16
        ' Values above 32767 are mapped to negatives by subtracting 65536, so 65535 becomes -1 and
        ' 32768 becomes -32768; smaller values are unchanged.
        If u > 32767 Then
            Return CType(u - 65536, Int16)
        Else
            Return CType(u, Int16)
        End If
    End Function

End Class
End Namespace
