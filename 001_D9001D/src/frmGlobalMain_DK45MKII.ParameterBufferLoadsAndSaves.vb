' These routines move parameter values between the shared byte array DK411_ConfigBuffer and the
' custom controls on the form. Each control kind has a LoadParameterFromBuffer routine, which
' copies buffer bytes into the control, and some kinds also have a SaveParameterToBuffer routine,
' which writes the control's value back. Every routine scans all rows of DT_ParameterControls,
' acts on each row whose column 7 equals the control's name, and takes the buffer address from
' column 1. Most values are two-byte words at that address and the next byte. Where the code
' builds the word itself, the low byte comes first. Because every matching row is processed, the
' last matching row sets what the control or buffer ends up holding.
Namespace D9001D
Partial Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_InputControllerDK45MKII
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control  
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_ICDK45MKII(ByVal control As Control)
        ' CType throws InvalidCastException when the control is of another type, so callers must
        ' pass the matching control kind to each routine; the same holds for every routine below.
        Dim cCntrl As DK_MultiControls.DK_InputControllerDK45MKII = CType(control, DK_MultiControls.DK_InputControllerDK45MKII)
        Dim row As DataRow
        Dim inpNo As Integer
        Dim index As Integer
        Dim subStrings() As String
        Dim indx As Integer
        Dim int1 As UInt16
        Dim int2 As UInt16
        Dim intoutput As UInt16
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                ' Column 0 is comma-separated text whose second part (index 1) goes to
                ' GetParameterAddress to find where this input's string starts; text without a
                ' comma makes subStrings(1) throw IndexOutOfRangeException.
                subStrings = row.Item(0).ToString.Split(New Char() {","c})
                indx = CInt(row.Item(1))
                index = GetParameterAddress(subStrings(1))
                ' The configuration word is built low byte first: buffer bytes 0x34 at indx and
                ' 0x12 at indx+1 give 0x34 Or 0x1200 = 0x1234 (4660), the same layout
                ' SaveParameterToBuffer_ICDK45MKII writes.
                int1 = Convert.ToUInt16(DK411_ConfigBuffer(indx))
                int2 = CType(Convert.ToUInt16(DK411_ConfigBuffer(indx + 1)) << 8, UInt16)
                intoutput = int1 Or int2
                cCntrl.ReadParamterConfigValue = intoutput
                ' SetInputNo is converted to a zero-based number, so an input number of 0 gives -1
                ' and skips the string load, while 1 gives 0.
                inpNo = CInt(cCntrl.SetInputNo) - 1
                If inpNo > -1 Then
                    Dim chars(17) As Char 'Reserve 18 char
                    ' With input function 0 the user string is read as 18 raw buffer bytes
                    ' starting at the parameter address, one character per byte through ChrW; any
                    ' other function takes the control's own function text instead of buffer data.
                    If cCntrl.getInputFunction = 0 Then
                        For tmp As Integer = 0 To 17
                            chars(tmp) = ChrW(DK411_ConfigBuffer(index + tmp))
                        Next
                        cCntrl.GetUserString = chars
                    Else
                        cCntrl.GetUserString = CType(cCntrl.getInputFunctionText, Char())
                    End If
                End If
            End If

        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ScreenSelection
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control  
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim row As DataRow
        Dim StartAddress As Integer
        Dim i As Integer, index As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                ' Column 1 is the address of a byte that this routine skips; the 48 values start
                ' one byte after it.
                StartAddress = CInt(row.Item(1))
                Dim Configure6(0 To 47) As Integer
                index = 0
                ' With StartAddress 100 the loop reads bytes 101 to 148 into Configure6(0) to
                ' Configure6(47), the same range SaveParameterToBuffer_USS writes back.
                For i = (StartAddress + 1) To (StartAddress + 1 + 47) Step 1
                    Configure6(index) = DK411_ConfigBuffer(i)
                    index = index + 1
                Next i
                cCntrl.ReadParameterValue2 = Configure6
            End If
        Next
    End Sub

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_IPSelectControl
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control 
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)
        Dim row As DataRow
        Dim index As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                ' The row for IPS_Cntrl_NetworkIP1_RO ignores its column 1 address and always
                ' reads the fixed bytes 54 to 57; every other row reads four consecutive bytes
                ' from its own address, kept in buffer order.
                If row.Item(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    index = CInt(row.Item(1))
                    Dim dataByte(0 To 3) As Byte
                    dataByte(0) = DK411_ConfigBuffer(index)
                    dataByte(1) = DK411_ConfigBuffer(index + 1)
                    dataByte(2) = DK411_ConfigBuffer(index + 2)
                    dataByte(3) = DK411_ConfigBuffer(index + 3)
                    cCntrl.ByteValue = dataByte
                Else
                    'Copied data in DK411_ConfigBuffer into array data
                    Dim data(0 To 3) As Byte
                    data(0) = DK411_ConfigBuffer(54)
                    data(1) = DK411_ConfigBuffer(55)
                    data(2) = DK411_ConfigBuffer(56)
                    data(3) = DK411_ConfigBuffer(57)
                    'Copied Network IP data to control 
                    cCntrl.ByteValue = data
                End If
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ComboControl3
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control 
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ComboControl3 = CType(control, DK_MultiControls.DK_ComboControl3)
        Dim row As DataRow
        Dim index As Integer
        Dim intOutput As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ' The two bytes at index and index+1 are combined by bytesToInt and passed on with
                ' no sign handling, unlike LoadParameterFromBuffer_CC3.
                intOutput = bytesToInt(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                cCntrl.ReadValue = intOutput
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ComboControl3
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)
        ' Any exception ends the routine without a message, so a failure on one row leaves any
        ' later matching rows unloaded.
        Try
            Dim cCntrl As DK_MultiControls.DK_ComboControl3 = CType(control, DK_MultiControls.DK_ComboControl3)

            Dim row As DataRow
            Dim index As Integer
            Dim intOutput As Integer
            For Each row In DT_ParameterControls.Rows
                If row.Item(7) = cCntrl.Name Then
                    index = CInt(row.Item(1))
                    intOutput = bytesToInt(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                    If row.Item(3) = "SIGNED" Then '-ve value handling
                        ' Signed rows load only when column 11 is "50" or "500"; other signed rows
                        ' leave the control unchanged. Words above 32767 load as the word minus
                        ' 65536, so raw 65530 loads as -6.
                        If row.Item(11) = "50" Or row.Item(11) = "500" Then
                            If intOutput > 32767 Then
                                cCntrl.ReadValue = intOutput - 65536
                            Else
                                cCntrl.ReadValue = CInt(intOutput)
                            End If
                        End If
                    Else
                        ' Rows not marked SIGNED take the word as it is, so raw 65530 loads as
                        ' 65530.
                        cCntrl.ReadValue = CInt(intOutput)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_NumericUpDown
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_NumericUpDown = _
       CType(control, DK_MultiControls.DK_NumericUpDown)
        Dim row As DataRow
        Dim index As Integer
        Dim intOutput As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ' The word is read the same way as in the combo loaders. The sign conversion below
                ' depends on column 3, which is compared with UNSIGNED here but with SIGNED in
                ' LoadParameterFromBuffer_CC3.
                intOutput = bytesToInt(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                ' A signed row (as Create_NumericControl_FirstTime builds it) holds words above
                ' 32767 as negatives: 65530 is -6.
                If row.Item(3) <> "UNSIGNED" AndAlso intOutput > 32767 Then intOutput -= 65536
                cCntrl.ReadValue = intOutput
            End If
        Next
    End Sub

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_SchedulerDK45MKII
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_PS(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_SchedulerDK45MKII = CType(control, DK_MultiControls.DK_SchedulerDK45MKII)
        Dim row As DataRow
        Dim inpaddress As Integer
        Dim temp, temp2, total, indx01 As Integer
        Dim indx As Byte
        Dim time_sch, sStop As Double
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                ' A new list is built for each matching row, and the assignment to ParameterList
                ' after the loop replaces the control's whole schedule rather than adding to it.
                Dim DataList As New List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler)
                inpaddress = CInt(row.Item(1))
                ' The block holds 16 records of 12 bytes each, six two-byte words per record, so
                ' record 3 starts at inpaddress + 36.
                For indx = 0 To 15
                    ' The first and last words of a record are divided by 10, so a raw word of
                    ' 1234 gives 123.4 for the start value and likewise for the stop value.
                    time_sch = Convert.ToDouble((bytesToInt(DK411_ConfigBuffer(inpaddress + (indx * 12)), DK411_ConfigBuffer(inpaddress + 1 + (indx * 12))) / 10D))
                    temp = bytesToInt(DK411_ConfigBuffer(inpaddress + 2 + (indx * 12)), DK411_ConfigBuffer(inpaddress + 3 + (indx * 12)))
                    temp2 = bytesToInt(DK411_ConfigBuffer(inpaddress + 4 + (indx * 12)), DK411_ConfigBuffer(inpaddress + 5 + (indx * 12)))
                    total = bytesToInt(DK411_ConfigBuffer(inpaddress + 6 + (indx * 12)), DK411_ConfigBuffer(inpaddress + 7 + (indx * 12)))
                    indx01 = bytesToInt(DK411_ConfigBuffer(inpaddress + 8 + (indx * 12)), DK411_ConfigBuffer(inpaddress + 9 + (indx * 12)))
                    sStop = Convert.ToDouble((bytesToInt(DK411_ConfigBuffer(inpaddress + 10 + (indx * 12)), DK411_ConfigBuffer(inpaddress + 11 + (indx * 12))) / 10D))

                    Dim structObj As New DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler()
                    ' The second word selects an entry of Days; any value outside 0 to 6 falls
                    ' back to Days(0) instead of throwing.
                    If temp >= 0 And temp <= 6 Then
                        structObj.SchDay = Days(temp)
                    Else
                        structObj.SchDay = Days(0)
                    End If
                    ' The third, fourth and fifth words of the record go to hour, minute and
                    ' duration in that order, each converted to UInt16.
                    structObj.SchHour = CType(temp2, UInt16)
                    structObj.SchMin = CType(total, UInt16)
                    structObj.SchDur = CType(indx01, UInt16)
                    structObj.StrtPress = time_sch
                    structObj.StpPress = sStop
                    DataList.Add(structObj)
                Next
                cCntrl.ParameterList = DataList
            End If

        Next

    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_CheckBox
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_CheckBox = _
       CType(control, DK_MultiControls.DK_CheckBox)
        Dim row As DataRow
        Dim index As Integer
        Dim intOutput As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ' When column 2 contains BIT, GetBitValue derives a bit position from that same
                ' text, and GetBitParameterValue picks the value of that bit out of the 16-bit
                ' register at the address. Other rows pass the whole word to the control.
                If row.Item(2).ToString.Contains("BIT") Then
                    Dim bitValue As Integer = GetBitValue(CStr(row.Item(2)))
                    Dim regValue As UInt16 = BytesToUshort(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                    intOutput = GetBitParameterValue(regValue, bitValue)
                    cCntrl.ParameterValue = intOutput
                Else
                    intOutput = bytesToInt(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                    cCntrl.ParameterValue = intOutput
                End If
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.WeeklyList
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_WL(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.WeeklyList = CType(control, DK_MultiControls.WeeklyList)
        Dim row As DataRow
        Dim Address As Integer
        Dim index As Byte
        Dim intValue As Integer
        Dim byteL As UInt16, byteH As UInt16
        For Each row In DT_ParameterControls.Rows

            If row.Item(7) = cCntrl.Name Then
                Address = CInt(row.Item(1))
                ' Seven entries of 4 bytes each follow the address, so entry 2 starts at Address +
                ' 8.
                For index = 0 To 6
                    ' ParameterDayIndx is set to the entry number before ParameterValue is
                    ' assigned for that same entry, so the two assignments must stay in this
                    ' order.
                    cCntrl.ParameterDayIndx = index
                    byteL = BytesToUshort(DK411_ConfigBuffer(Address + index * 4), DK411_ConfigBuffer(Address + index * 4 + 1))
                    byteH = BytesToUshort(DK411_ConfigBuffer(Address + index * 4 + 2), DK411_ConfigBuffer(Address + index * 4 + 3))
                    ' Each entry is read as two 16-bit halves, the first from bytes 0 and 1 and
                    ' the second from bytes 2 and 3, which UshortToInt32 combines into one
                    ' Integer.
                    intValue = UshortToInt32(byteL, byteH)
                    cCntrl.ParameterValue = intValue
                Next
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ButtonSender
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_BS(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ButtonSender = _
        CType(control, DK_MultiControls.DK_ButtonSender)
        Dim row As DataRow
        Dim index As Integer
        Dim sensorNo As Byte
        Dim inpaddress As Integer
        Dim intOutput As Integer
        Dim intVal As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                inpaddress = CInt(row.Item(1))
                ' Sixteen 4-byte pairs follow the address: the first word is read through
                ' bytesToInt and the second through BytesToShort, so pair 5 uses bytes
                ' inpaddress+20 to inpaddress+23.
                For index = 0 To 15
                    intOutput = bytesToInt(DK411_ConfigBuffer(inpaddress + (4 * index)), DK411_ConfigBuffer(inpaddress + (4 * index) + 1))

                    ' ModBusRam.SndUsr_DefineDK is shared scratch storage that each call
                    ' overwrites for all 16 pairs before the pairs are copied into the table
                    ' below.
                    ModBusRam.SndUsr_DefineDK(index, 0) = intOutput
                    intVal = BytesToShort(DK411_ConfigBuffer(inpaddress + (4 * index) + 2), DK411_ConfigBuffer(inpaddress + (4 * index) + 3))
                    ModBusRam.SndUsr_DefineDK(index, 1) = intVal
                Next
                ' The sensor slot comes from the text in column 4. Text matching none of the four
                ' names keeps slot 0, so it overwrites the Temp Sensor-1 slot.
                sensorNo = 0
                If row.Item(4) = "Temp Sensor-1" Then
                    sensorNo = 0
                ElseIf row.Item(4) = "Temp Sensor-2" Then
                    sensorNo = 1
                ElseIf row.Item(4) = "Press Sensor-1" Then
                    sensorNo = 2
                ElseIf row.Item(4) = "Press Sensor-2" Then
                    sensorNo = 3
                End If
                For index = 0 To 15
                    ' Only the chosen sensor's 16 entries in SndTableDK are replaced; the other
                    ' sensor slots keep what earlier loads put there.
                    SndTableDK(sensorNo, index, 0) = ModBusRam.SndUsr_DefineDK(index, 0)
                    SndTableDK(sensorNo, index, 1) = ModBusRam.SndUsr_DefineDK(index, 1)
                Next
            End If
        Next
    End Sub

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ComboBox
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)
        Dim row As DataRow
        Dim index As Integer
        Dim value As Integer
        Dim ErrMessage As String
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                value = bytesToInt(DK411_ConfigBuffer(index), DK411_ConfigBuffer(index + 1))
                Try
                    ' For the modem selection row, any stored value above 1 is reduced to 1 before
                    ' it reaches the control.
                    If row.Item(7) = "CB_Cntrl_ModemSelection" Then
                        If value > 1 Then
                            value = 1
                        End If
                    End If

                    ' A word of 65535 is loaded as 0. This check runs after the modem clamp, so
                    ' for the modem row 65535 has already become 1 and stays 1.
                    If value = 65535 Then
                        value = 0
                    End If
                    cCntrl.ReadValue = value
                Catch ex As Exception
                    ' If the control rejects the value, the warning names the row's column 4 text
                    ' in upper case, and the loop goes on with the next row.
                    ErrMessage = CType(row.Item(4), String)
                    ErrMessage = ErrMessage.ToUpperInvariant
                    MessageBox.Show("Undefined Parameter Value: " & ErrMessage, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_MaskedBoxControl
    '*OUTPUT: NA
    '*ROUTINE: This routine Load the property from buffer to the control
    '*************************************************************************************************
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)
        Dim row As DataRow
        Dim index As Integer
        Dim data() As Byte
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ReDim data(CInt(row.Item(9)) - 1)
                ' Column 2 chooses the decoding. Rows containing _BX_CHAR read a text of column 9
                ' bytes starting at the address, and rows equal to _BYTE build a hex string. Rows
                ' with any other type leave the control unchanged.
                If row.Item(2).ToString.Contains("_BX_CHAR") Then
                    Dim c_Char As String = ""
                    c_Char = GetCharArrayFromBuffer(DK411_ConfigBuffer, index, CInt(row.Item(9)))
                    cCntrl.ReadValue = c_Char

                ElseIf row.Item(2).ToString = "_BYTE" Then
                    Dim cUID As String = ""
                    ' Only the aUniqID row fills the string, and it reads from DK411_ConfigBuffer2
                    ' bytes 0 to 12 rather than from the row's address. Any other _BYTE row sets
                    ' the control to an empty string.
                    If row.Item(0) = "aUniqID" Then
                        For x As Integer = 0 To 12
                            ' Each byte becomes two upper-case hex digits: Hex gives upper case
                            ' and the format string leaves a string argument unchanged, while
                            ' bytes below 16 get a leading 0. Bytes 1 and 171 therefore give 01AB.
                            If (DK411_ConfigBuffer2(x) < 16) Then
                                cUID = cUID & "0"
                            End If
                            cUID = cUID & String.Format("{0:x}", Hex(DK411_ConfigBuffer2(x)))
                        Next
                    End If
                    cCntrl.ReadValue = cUID
                End If


            End If

        Next


    End Sub

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_InputController411
    '*OUTPUT: NA
    '*ROUTINE: This routine save the property from the control to buffer  
    '*************************************************************************************************
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
        Dim row As DataRow
        Dim inpNo As Integer
        Dim index As Integer
        Dim subStrings() As String
        Dim indx As Integer
        Dim highbyte As Byte
        Dim lowbyte As Byte
        Dim value As UInt16
        Dim strChar() As Char

        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                subStrings = row.Item(0).ToString.Split(New Char() {","c})
                ' The configuration word is stored low byte first, so 0x1234 puts 0x34 at indx and
                ' 0x12 at indx+1.
                indx = CInt(row.Item(1))
                index = GetParameterAddress(subStrings(1))
                value = cCntrl.ReadParamterConfigValue
                lowbyte = CType(value And &HFF, Byte)
                highbyte = CType(value >> 8 And &HFF, Byte)
                DK411_ConfigBuffer(indx) = lowbyte
                DK411_ConfigBuffer(indx + 1) = highbyte
                ' IsInputStringSelected returns the input number, or a negative value when no
                ' string is to be stored, in which case only the configuration word is written.
                inpNo = cCntrl.IsInputStringSelected()
                If inpNo > -1 Then
                    ' Each input's string slot is 22 bytes wide, so input 2 writes starting at the
                    ' parameter address plus 44.
                    index = index + (inpNo * 22)
                    strChar = cCntrl.GetUserString
                    For tmp As Integer = 0 To strChar.Length - 1
                        ' Each character is stored as one byte. A character whose code is above
                        ' 255 raises OverflowException in the Byte conversion, and that ends the
                        ' routine.
                        DK411_ConfigBuffer(index + tmp) = CType(AscW(strChar(tmp)), Byte)
                    Next
                End If
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_InputControllerDK45MKII
    '*OUTPUT: NA
    '*ROUTINE: This routine save the property from the control to buffer  
    '*************************************************************************************************
    Private Sub SaveParameterToBuffer_ICDK45MKII(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_InputControllerDK45MKII = CType(control, DK_MultiControls.DK_InputControllerDK45MKII)
        Dim row As DataRow
        Dim inpNo As Integer
        Dim index As Integer
        Dim subStrings() As String
        Dim indx As Integer
        Dim highbyte As Byte
        Dim lowbyte As Byte
        Dim value As UInt16
        Dim strChar() As Char

        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                subStrings = row.Item(0).ToString.Split(New Char() {","c})
                ' The configuration word is written low byte first at indx and indx+1, matching
                ' what LoadParameterFromBuffer_ICDK45MKII reads back.
                indx = CInt(row.Item(1))
                index = GetParameterAddress(subStrings(1))
                value = cCntrl.ReadParamterConfigValue
                lowbyte = CType(value And &HFF, Byte)
                highbyte = CType(value >> 8 And &HFF, Byte)
                DK411_ConfigBuffer(indx) = lowbyte
                DK411_ConfigBuffer(indx + 1) = highbyte
                ' SetInputNo is used as given here, so an input number of 0 still writes the user
                ' string, starting at the parameter address with no per-input offset.
                inpNo = CType(cCntrl.SetInputNo, Integer)
                If inpNo > -1 Then
                    strChar = cCntrl.GetUserString
                    For tmp As Integer = 0 To strChar.Length - 1
                        ' The write covers the user string's length only, so a string shorter than
                        ' the 18 characters the loader reads leaves the later bytes unchanged.
                        DK411_ConfigBuffer(index + tmp) = CType(AscW(strChar(tmp)), Byte)
                    Next
                End If
            End If
        Next
    End Sub

    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ScreenSelection
    '*OUTPUT: NA
    '*ROUTINE: This routine save the property from the control to buffer  
    '*************************************************************************************************
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim row As DataRow
        Dim StartAddress As Integer
        Dim indx6() As Integer
        Dim indx As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = control.Name Then
                ' Writes go to StartAddress+1 through StartAddress+48, the same 48 bytes
                ' LoadParameterFromBuffer_USS reads, leaving the byte at StartAddress untouched.
                StartAddress = CInt(row.Item(1))
                indx6 = cCntrl.ReadParameterValue2
                For indx = 0 To 47
                    DK411_ConfigBuffer((StartAddress + 1) + indx) = indx6(indx)
                Next
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ComboControl3
    '*OUTPUT: NA
    '*ROUTINE: This routine save the property from the control to buffer  
    '*************************************************************************************************
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ComboControl3 = CType(control, DK_MultiControls.DK_ComboControl3)
        Dim row As DataRow
        Dim index As Integer
        Dim Data() As Byte
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ' IntToByte turns the control's value into bytes, and the first two go to index
                ' and index+1 in that order.
                Data = IntToByte(cCntrl.ReadValue)
                DK411_ConfigBuffer(index) = Data(0)
                DK411_ConfigBuffer(index + 1) = Data(1)
            End If
        Next
    End Sub
    '*************************************************************************************************
    '*INPUT: DK_MultiControls.DK_ComboControl3
    '*OUTPUT: NA
    '*ROUTINE: This routine save the property from the control to buffer  
    '*************************************************************************************************
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)
        Dim cCntrl As DK_MultiControls.DK_ComboControl3 = CType(control, DK_MultiControls.DK_ComboControl3)
        Dim row As DataRow
        Dim index As Integer
        Dim Data() As Byte
        Dim value As Integer
        For Each row In DT_ParameterControls.Rows
            If row.Item(7) = cCntrl.Name Then
                index = CInt(row.Item(1))
                ' The value goes through CInt before IntToByte; otherwise the steps match
                ' SaveParameterToBuffer_CC.
                value = CInt(cCntrl.ReadValue())
                Data = IntToByte(value)
                DK411_ConfigBuffer(index) = Data(0)
                DK411_ConfigBuffer(index + 1) = Data(1)
            End If
        Next
    End Sub
End Class
End Namespace
