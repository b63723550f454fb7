' Moves parameter values between the configuration byte buffer DK411_ConfigBuffer and the custom
' parameter controls on this form. Each method takes one control and walks DT_ParameterControls
' for rows whose column 7 equals the control's name. It takes the buffer offset from column 1 of
' each such row and either decodes bytes at that offset into a control property (Load…) or encodes
' the control's value back into the buffer (Save…). Column 2 (type text), column 3 (signedness),
' column 9 (length) and column 4 or 11 pick the decoding variant. Matching rows are handled in
' table order, so if a name appears twice the later row's load or save is applied last.
Imports System.IO
Imports System.IO.Ports
Imports System.Data
Imports System.Runtime.InteropServices
Imports DK_MultiControls
Imports System.Security

Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

#Region " Parameter Save/Load From File"


    ''' <summary>
    ''' Copies 48 consecutive buffer entries into an Integer array for the screen-selection control,
    ''' starting one past the row's address, so the entry at the address itself is never read. With
    ''' address 100 the loop reads entries 101 through 148. SaveParameterToBuffer_USS writes back to
    ''' the same 48 positions.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Dim USS As DK_MultiControls.DK_ScreenSelection = control
        Dim ArrayRowUSS As DataRow
        Dim bufferStartIndex As Integer
        For Each ArrayRowUSS In DT_ParameterControls.Rows
            If ArrayRowUSS(7) = control.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowUSS(1) 'PLCAddressRegCol'
                Dim ArrayTemp(47) As Integer
                Dim iCount As Integer = 0
                ' The inclusive range from bufferStartIndex + 1 to bufferStartIndex + 48 gives
                ' exactly 48 passes, one for each slot of ArrayTemp(47).
                For i = bufferStartIndex + 1 To (bufferStartIndex + 1 + 47)
                    ArrayTemp(iCount) = DK411_ConfigBuffer(i)
                    iCount = iCount + 1
                Next
                USS.ReadParameterValue2 = ArrayTemp
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads four consecutive buffer bytes and hands them to the IP control as a byte array. The
    ''' row tagged "IPS_Cntrl_NetworkIP1_RO" is the one exception: its bytes always come from fixed
    ''' buffer positions 54 to 57, whatever address the row holds.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Dim IPS As DK_MultiControls.DK_IPSelectControl = control
        Dim ArrayRowISC As DataRow
        Dim bufferStartIndex As Integer
        For Each ArrayRowISC In DT_ParameterControls.Rows
            If ArrayRowISC(7) = control.Name Then ' PLCTagNameCol
                If ArrayRowISC(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    bufferStartIndex = ArrayRowISC(1) 'PLCAddressRegCol'
                    Dim ArrayTemp(3) As Byte
                    ArrayTemp(0) = DK411_ConfigBuffer(bufferStartIndex)
                    ArrayTemp(1) = DK411_ConfigBuffer(bufferStartIndex + 1)
                    ArrayTemp(2) = DK411_ConfigBuffer(bufferStartIndex + 2)
                    ArrayTemp(3) = DK411_ConfigBuffer(bufferStartIndex + 3)
                    IPS.ByteValue = ArrayTemp
                Else
                    Dim ArrayTemp2(3) As Byte

                    ArrayTemp2(0) = DK411_ConfigBuffer(54)
                    ArrayTemp2(1) = DK411_ConfigBuffer(55)
                    ArrayTemp2(2) = DK411_ConfigBuffer(56)
                    ArrayTemp2(3) = DK411_ConfigBuffer(57)
                    IPS.ByteValue = ArrayTemp2
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Reads one two-byte word at the row address through bytesToInt and assigns it to ReadValue as
    ''' is. There is no sign handling here, unlike LoadParameterFromBuffer_CC3.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Dim CC As DK_MultiControls.DK_ComboControl3 = control
        Dim ArrayRowCC As DataRow
        Dim bufferStartIndex As Integer
        Dim Value As Integer
        For Each ArrayRowCC In DT_ParameterControls.Rows
            If ArrayRowCC(7) = CC.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowCC(1) 'PLCAddressRegCol'
                Value = bytesToInt(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                CC.ReadValue = Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like LoadParameterFromBuffer_CC, with two differences. Rows tagged
    ''' "CBK_Cntrl_LowTemp-2Alarm" are skipped entirely, so a control with that name never gets a
    ''' value here. A SIGNED row only sets ReadValue when column 11 is "50" or "500"; any other
    ''' SIGNED row leaves the control's value as it was.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)
        Dim CC3 As DK_MultiControls.DK_ComboControl3 = control
        Dim ArrayRowCC3 As DataRow
        Dim bufferStartIndex As Integer
        Dim Value As Integer
        For Each ArrayRowCC3 In DT_ParameterControls.Rows
            If ArrayRowCC3(7) <> "CBK_Cntrl_LowTemp-2Alarm" Then
                If ArrayRowCC3(7) = CC3.Name Then ' PLCTagNameCol
                    bufferStartIndex = ArrayRowCC3(1) 'PLCAddressRegCol'
                    Value = bytesToInt(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                    If ArrayRowCC3(3) = "SIGNED" Then
                        If (ArrayRowCC3(11) = "50" Or ArrayRowCC3(11) = "500") Then
                            ' Words above 32767 are shown as the word minus 65536, so a stored
                            ' 65530 shows as -6.
                            If Value > 32767 Then
                                CC3.ReadValue = Value - 65536
                            Else
                                CC3.ReadValue = Value
                            End If
                        End If
                    Else
                        CC3.ReadValue = Value
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Dim NC As DK_MultiControls.DK_NumericUpDown = control
        Dim ArrayRowNC As DataRow
        Dim bufferStartIndex As Integer
        Dim Value As Integer
        For Each ArrayRowNC In DT_ParameterControls.Rows
            If ArrayRowNC(7) = NC.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowNC(1) 'PLCAddressRegCol'
                ' The word is read from two bytes at the row address. A signed row (as
                ' Create_NumericControl_FirstTime builds it) holds words above 32767 as negatives.
                Value = bytesToInt(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                ' Any column-3 text other than exactly "UNSIGNED", including an empty string,
                ' counts as signed here. For example, a stored 40000 becomes -25536.
                If ArrayRowNC(3) <> "UNSIGNED" AndAlso Value > 32767 Then Value -= 65536
                NC.ReadValue = Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Decodes six consecutive bytes into one scheduler record, in this order: start pressure, day,
    ''' hour, minute, duration and stop pressure. Both pressures are stored in tenths. A day outside
    ''' 0 to 6 falls back to Days(0). Hour, minute and duration are passed to the control without
    ''' range checks.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_PS(ByVal control As Control)
        Dim PS As DK_MultiControls.DK_SchedulerDK70 = control
        Dim r As DataRow
        Dim index, day, hr, min, duration As Integer
        Dim strt_prs, stp_prs As Double
        Dim varStr As DK_MultiControls.DK_SchedulerDK70.StructScheduler

        For Each r In DT_ParameterControls.Rows
            If r(7) = control.Name Then   ' PLCTagNameCol
                index = r(1)             'PLCAddressRegCol'
                ' Dividing as Decimal keeps the tenth exact before the conversion to Double, so a
                ' stored 35 becomes 3.5.
                strt_prs = Convert.ToDouble(Decimal.Divide(CType(CInt(DK411_ConfigBuffer(index)), Decimal), 10))
                day = DK411_ConfigBuffer(index + 1)
                hr = DK411_ConfigBuffer(index + 2)
                min = DK411_ConfigBuffer(index + 3)
                duration = DK411_ConfigBuffer(index + 4)
                stp_prs = Convert.ToDouble(Decimal.Divide(CType(CInt(DK411_ConfigBuffer(index + 5)), Decimal), 10))
                varStr = New DK_MultiControls.DK_SchedulerDK70.StructScheduler
                If (day >= 0 And day <= 6) Then
                    varStr.SchDay = Days(day)
                Else
                    varStr.SchDay = Days(0)
                End If
                varStr.SchHour = hr
                varStr.SchMin = min
                varStr.SchDur = duration
                varStr.StrtPress = strt_prs
                varStr.StpPress = stp_prs
                PS.ParameterStruct = varStr
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the column-2 type contains "BIT", the word at the address is read as a UShort and a
    ''' single bit is taken from it. The bit position comes from GetBitValue applied to the same
    ''' type text. Any other type loads the whole word into ParameterValue.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Dim CK As DK_MultiControls.DK_CheckBox = control
        Dim ArrayRowCK As DataRow
        Dim bufferStartIndex As Integer
        Dim Value As Integer
        For Each ArrayRowCK In DT_ParameterControls.Rows
            If ArrayRowCK(7) = CK.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowCK(1) 'PLCAddressRegCol'
                If ArrayRowCK(2).ToString.Contains("BIT") Then
                    Dim bitPosition As Integer = GetBitValue(ArrayRowCK(2))
                    Dim paramValue As UShort = BytesToUshort(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                    Dim bitValue As Integer = GetBitParameterValue(paramValue, bitPosition)
                    CK.ParameterValue = bitValue
                Else
                    Value = bytesToInt(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                    CK.ParameterValue = Value 'ParameterValue
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads seven daily values, one for each day index 0 to 6. Each day takes four bytes, two
    ''' UShort words that UshortToInt32 combines into one 32-bit value. Day d sits at address + 4·d,
    ''' so day 6 uses address + 24 to + 27, and the block spans 28 bytes.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_WL(ByVal control As Control)
        Dim WL As DK_MultiControls.WeeklyList = control
        Dim ArrayRowWL As DataRow
        Dim bufferStartIndex As Integer
        Dim SchDay As Byte

        For Each ArrayRowWL In DT_ParameterControls.Rows
            If ArrayRowWL(7) = WL.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowWL(1) 'PLCAddressRegCol'
                SchDay = CType(0, Byte)
                Dim valueUnsignedLowWord, valueUnsignedHighWord As UShort
                Dim valueSignedLowWord As Integer
                Do While SchDay <= CType(6, Byte)
                    ' ParameterDayIndx is set before ParameterValue on each pass, so each value
                    ' goes to the day just selected. Swapping the two lines would shift every
                    ' value onto the previous day's index.
                    WL.ParameterDayIndx = SchDay
                    valueUnsignedLowWord = BytesToUshort(DK411_ConfigBuffer(bufferStartIndex + SchDay * 4), DK411_ConfigBuffer(bufferStartIndex + SchDay * 4 + 1))
                    valueUnsignedHighWord = BytesToUshort(DK411_ConfigBuffer(bufferStartIndex + SchDay * 4 + 2), DK411_ConfigBuffer(bufferStartIndex + SchDay * 4 + 3))
                    valueSignedLowWord = UshortToInt32(valueUnsignedLowWord, valueUnsignedHighWord)
                    WL.ParameterValue = valueSignedLowWord
                    SchDay = SchDay + 1
                Loop
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads 16 entries of four bytes each, 64 bytes in all. Each entry holds a value word read
    ''' with bytesToInt and a scale word read with BytesToShort. Entry 3, for example, has its value
    ''' at index + 12 and its scale at index + 14. The pairs are staged in ModBusRam.SndUsr_DefineDK
    ''' and then copied into the SndTableDK slot chosen by the sensor name in column 4.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_BS(ByVal control As Control)
        Dim PS As DK_MultiControls.DK_ButtonSender = control
        Dim rw As DataRow
        Dim index, i, idx As Integer

        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then    'ControlTagNameCol
                index = rw(1)    'PLCAddressRegCol

                For idx = 0 To 15
                    i = bytesToInt(DK411_ConfigBuffer(index + 4 * idx), DK411_ConfigBuffer(index + 4 * idx + 1))  'sends value
                    ModBusRam.SndUsr_DefineDK(idx, 0) = i
                    i = BytesToShort(DK411_ConfigBuffer(index + 4 * idx + 2), DK411_ConfigBuffer(index + 4 * idx + 3)) 'sends scale
                    ModBusRam.SndUsr_DefineDK(idx, 1) = i
                Next

                'load parameters of this sensor to local SndTable 
                Dim tableidx As Byte = CType(0, Byte)
                If (rw(4) = "Press Sensor-1") Then
                    tableidx = CType(4, Byte)
                ElseIf (rw(4) = "Press Sensor-2") Then
                    tableidx = CType(5, Byte)
                ElseIf (rw(4) = "Press Sensor-3") Then
                    tableidx = CType(6, Byte)
                ElseIf (rw(4) = "Press Sensor-4") Then
                    tableidx = CType(7, Byte)
                ElseIf (rw(4) = "Temp Sensor-1") Then
                    tableidx = CType(0, Byte)
                ElseIf (rw(4) = "Temp Sensor-2") Then
                    tableidx = CType(1, Byte)
                ElseIf (rw(4) = "Temp Sensor-3") Then
                    tableidx = CType(2, Byte)
                ElseIf (rw(4) = "Temp Sensor-4") Then
                    tableidx = CType(3, Byte)
                ElseIf (rw(4) = "PT100 Temp Sensor") Then
                    tableidx = CType(8, Byte)
                End If
                ' Copies all 16 staged value and scale pairs from ModBusRam into the chosen slot.
                ' This relies on the loop above having just filled SndUsr_DefineDK for this row.
                For i = 0 To 15
                    Me.SndTableDK(CType(tableidx, Integer), i, 0) = ModBusRam.SndUsr_DefineDK(i, 0)  'temperature value
                    Me.SndTableDK(CType(tableidx, Integer), i, 1) = ModBusRam.SndUsr_DefineDK(i, 1)  'temperature scale
                Next

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same decoding as LoadParameterFromBuffer_CK, either one bit or the whole word depending on
    ''' the "BIT" type text, but the result goes to the combo box's ReadValue.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Dim CB As DK_MultiControls.DK_ComboBox = control
        Dim ArrayRowCB As DataRow
        Dim bufferStartIndex As Integer
        Dim Value As Integer
        For Each ArrayRowCB In DT_ParameterControls.Rows
            If ArrayRowCB(7) = CB.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowCB(1) 'PLCAddressRegCol'
                If ArrayRowCB(2).ToString.Contains("BIT") Then
                    Dim bitPosition As Integer = GetBitValue(ArrayRowCB(2))
                    Dim paramValue As UShort = BytesToUshort(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                    Dim bitValue As Integer = GetBitParameterValue(paramValue, bitPosition)
                    CB.ReadValue = bitValue
                Else
                    Value = bytesToInt(DK411_ConfigBuffer(bufferStartIndex), DK411_ConfigBuffer(bufferStartIndex + 1))
                    CB.ReadValue = Value 'ParameterValue
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills a masked box from text. "_BX_CHAR" types read column-9 characters from the row address
    ''' through GetCharArrayFromBuffer. An exact "_BYTE" type builds a hex string only when column 0
    ''' is "aUniqID", and then it reads the first 13 bytes of DK411_ConfigBuffer2, not the row
    ''' address. Other "_BYTE" rows get an empty string, and any other type leaves the control
    ''' unchanged.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Dim MK As DK_MultiControls.DK_MaskedBoxControl = control
        Dim ArrayRowMK As DataRow
        Dim bufferStartIndex As Integer
        Dim ArrayTemp() As Byte
        Dim ValueString As String
        For Each ArrayRowMK In DT_ParameterControls.Rows
            If ArrayRowMK(7) = MK.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowMK(1) 'PLCAddressRegCol'
                ReDim ArrayTemp(ArrayRowMK(9) - 1) 'number of characters'
                If ArrayRowMK(2).ToString.Contains("_BX_CHAR") Then
                    ValueString = ""
                    ValueString = GetCharArrayFromBuffer(DK411_ConfigBuffer, bufferStartIndex, ArrayRowMK(9))
                    MK.ReadValue = ValueString
                ElseIf ArrayRowMK(2).ToString = "_BYTE" Then
                    ValueString = ""
                    If ArrayRowMK(0) = "aUniqID" Then
                        For i = 0 To 12
                            ' Hex gives one digit for bytes below 16, so a leading "0" keeps each
                            ' byte two digits wide. A byte of 10 becomes "0A", and 13 bytes give
                            ' 26 characters. Hex output is uppercase, and the "{0:x}" format has
                            ' no effect on a string argument.
                            If DK411_ConfigBuffer2(i) < 16 Then
                                ValueString = ValueString & "0"
                            End If
                            ValueString = ValueString & String.Format("{0:x}", Hex(DK411_ConfigBuffer2(i)))
                        Next
                    End If
                    MK.ReadValue = ValueString
                End If

            End If
        Next
    End Sub


    ''' <summary>
    ''' Writes the controller's 16-bit configuration value low byte first at the row address. Column
    ''' 0 must hold at least two comma-separated fields, because the second field is passed to
    ''' GetParameterAddress to find the base of the user-string area. When a string is selected
    ''' (index above -1), its characters go to base + index × 22, so index 2 starts at base + 44. A
    ''' character code above 255 makes CByte throw OverflowException.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Dim IC As DK_MultiControls.DK_InputController411 = control
        Dim ArrayRowIC As DataRow
        Dim bufferStartIndex, bufferStartIndex2 As Integer
        Dim ParameterValue() As String
        For Each ArrayRowIC In DT_ParameterControls.Rows
            If ArrayRowIC(7) = control.Name Then ' PLCTagNameCol
                ParameterValue = ArrayRowIC(0).ToString.Split(New Char() {","c})
                bufferStartIndex = ArrayRowIC(1) 'PLCAddressRegCol'
                bufferStartIndex2 = GetParameterAddress(ParameterValue(1))
                Dim configAddress As UShort = IC.ReadParamterConfigValue
                Dim byteFromValue1 As Byte = configAddress And Byte.MaxValue
                Dim byteFromValue2 As Byte = (configAddress >> 8) And Byte.MaxValue ' Shift 8 bit and mask
                DK411_ConfigBuffer(bufferStartIndex) = byteFromValue1
                DK411_ConfigBuffer(bufferStartIndex + 1) = byteFromValue2

                Dim stringIndex As Integer = IC.IsInputStringSelected
                If stringIndex > -1 Then  'Text string assign, check here if text string submitted'
                    bufferStartIndex2 = bufferStartIndex2 + (stringIndex * 22)
                    Dim stringparameter() As Char = IC.GetUserString
                    For i = 0 To stringparameter.Length - 1
                        DK411_ConfigBuffer(bufferStartIndex2 + i) = CByte(AscW(stringparameter(i)))
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same byte layout as SaveParameterToBuffer_IC. The only difference is that the selected
    ''' string is written starting at the GetParameterAddress base itself, with no index × 22
    ''' offset.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ICDK70(ByVal control As Control)
        Dim IC As DK_MultiControls.DK_InputControllerDK70 = control
        Dim ArrayRowIC As DataRow
        Dim bufferStartIndex, bufferStartIndex2 As Integer
        Dim ParameterValue() As String
        For Each ArrayRowIC In DT_ParameterControls.Rows
            If ArrayRowIC(7) = control.Name Then ' PLCTagNameCol
                ParameterValue = ArrayRowIC(0).ToString.Split(New Char() {","c})
                bufferStartIndex = ArrayRowIC(1) 'PLCAddressRegCol'
                bufferStartIndex2 = GetParameterAddress(ParameterValue(1))
                Dim configAddress As UShort = IC.ReadParamterConfigValue
                Dim byteFromValue1 As Byte = configAddress And Byte.MaxValue
                Dim byteFromValue2 As Byte = (configAddress >> 8) And Byte.MaxValue ' Shift 8 bit and mask
                DK411_ConfigBuffer(bufferStartIndex) = byteFromValue1
                DK411_ConfigBuffer(bufferStartIndex + 1) = byteFromValue2

                Dim stringIndex As Integer = IC.IsInputStringSelected
                If stringIndex > -1 Then  'Text string assign, check here if text string submitted'
                    Dim stringparameter() As Char = IC.GetUserString
                    For i = 0 To stringparameter.Length - 1
                        DK411_ConfigBuffer(bufferStartIndex2 + i) = CByte(AscW(stringparameter(i)))
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the control's 48 integers back to address + 1 through address + 48, the range
    ''' LoadParameterFromBuffer_USS reads. The array returned by ReadParameterValue2 must have at
    ''' least 48 entries.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim USS As DK_MultiControls.DK_ScreenSelection = control
        Dim ArrayRowUSS As DataRow
        Dim bufferStartIndex As Integer
        For Each ArrayRowUSS In DT_ParameterControls.Rows
            If ArrayRowUSS(7) = control.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowUSS(1) 'PLCAddressRegCol'
                Dim ArrayTemp() As Integer
                ArrayTemp = USS.ReadParameterValue2
                For i = 0 To 47
                    DK411_ConfigBuffer(bufferStartIndex + 1 + i) = (ArrayTemp(i))
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only the first two bytes returned by IntToByte are kept, stored at the address and the
    ''' address + 1. Any higher bytes of the value are dropped.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim CC As DK_MultiControls.DK_ComboControl3 = control
        Dim ArrayRowCC As DataRow
        Dim bufferStartIndex As Integer
        Dim ConvertedArray() As Byte
        For Each ArrayRowCC In DT_ParameterControls.Rows
            If ArrayRowCC(7) = CC.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowCC(1) 'PLCAddressRegCol'
                ConvertedArray = IntToByte(CC.ReadValue)
                DK411_ConfigBuffer(bufferStartIndex) = ConvertedArray(0)
                DK411_ConfigBuffer(bufferStartIndex + 1) = ConvertedArray(1)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Stores the value the same way as SaveParameterToBuffer_CC. Unlike the matching load, no tag
    ''' is skipped here and there is no signed adjustment, so a negative ReadValue is stored as
    ''' whatever its first two IntToByte bytes are.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)
        Dim CC3 As DK_MultiControls.DK_ComboControl3 = control
        Dim ArrayRowCC3 As DataRow
        Dim bufferStartIndex As Integer
        Dim ConvertedArray() As Byte
        Dim ContrastValue As Int32
        For Each ArrayRowCC3 In DT_ParameterControls.Rows
            If ArrayRowCC3(7) = CC3.Name Then ' PLCTagNameCol
                bufferStartIndex = ArrayRowCC3(1) 'PLCAddressRegCol'
                ContrastValue = CC3.ReadValue
                ConvertedArray = IntToByte(ContrastValue)
                DK411_ConfigBuffer(bufferStartIndex) = ConvertedArray(0)
                DK411_ConfigBuffer(bufferStartIndex + 1) = ConvertedArray(1)
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
