' Moves configuration parameters in both directions between the shared byte buffer
' DK411_ConfigBuffer and the custom controls on the form. Each routine receives a control and
' casts it to its specific control type. It then scans DT_ParameterControls for rows whose column
' 7 holds that control's name, and takes column 1 as the byte offset into the buffer. Load
' routines decode the bytes at that offset into the control, and save routines encode the
' control's value back to the same offsets, so each load/save pair must agree on the layout.
' Two-byte words keep the low byte at the lower offset. The loops never exit early, so every
' matching row is processed.
Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    'Transmision

    'We keep a record of our datagrid row elements

#Region "Load Parameters from Buffer"

    ''' <summary>
    ''' Reads one two-byte word at the row's offset and shows it in the numeric control; if several
    ''' rows name the control, the last one's value is what remains displayed.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Dim _NC As DK_MultiControls.DK_NumericUpDown = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _NC.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                Dim paramValue As Integer = bytesToInt(DK411_ConfigBuffer(paramx), DK411_ConfigBuffer(paramx + 1))
                _NC.ReadValue = paramValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Decodes a block of 16 schedule records of 12 bytes each, 192 bytes in all, starting at the
    ''' row's offset. Record i begins at paramx + i*12, so record 2 begins at paramx+24.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_PS(ByVal control As Control)
        Dim _PS As DK_MultiControls.DK_SchedulerDK45MKII = control
        Dim _SchCollection As List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler)

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _PS.Name Then 'Is this our control
                ' A fresh list is built for each matching row and handed to the control whole,
                ' replacing its previous schedule.
                _SchCollection = New List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler)
                Dim paramx As Integer = ROW(1)
                'param address
                Dim tempDay, tempHour, tempMin, tempDur As Integer
                Dim tempStrtPress, tempStpPress As Double

                For i As Byte = 0 To 15
                    ' Pressures are stored as tenths; a stored word of 253 becomes 25.3.
                    tempStrtPress = CDec(bytesToInt(DK411_ConfigBuffer(paramx + (i) * 12), DK411_ConfigBuffer(paramx + 1 + (i) * 12))) / 10

                    tempDay = bytesToInt(DK411_ConfigBuffer(paramx + 2 + (i) * 12), DK411_ConfigBuffer(paramx + 3 + (i) * 12))
                    tempHour = bytesToInt(DK411_ConfigBuffer(paramx + 4 + (i) * 12), DK411_ConfigBuffer(paramx + 5 + (i) * 12))
                    tempMin = bytesToInt(DK411_ConfigBuffer(paramx + 6 + (i) * 12), DK411_ConfigBuffer(paramx + 7 + (i) * 12))
                    tempDur = bytesToInt(DK411_ConfigBuffer(paramx + 8 + (i) * 12), DK411_ConfigBuffer(paramx + 9 + (i) * 12))
                    ' The stop-pressure low byte is read at offset RqstEvntScd within the record,
                    ' while its high byte is read at offset 11. SaveParameterToBuffer_PS uses the
                    ' same pair, so the two stay consistent.
                    tempStpPress = CDec(bytesToInt(DK411_ConfigBuffer(paramx + RqstEvntScd + (i) * 12), DK411_ConfigBuffer(paramx + 11 + (i) * 12))) / 10

                    Dim tempart As New DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler
                    ' A day index outside 0..6 falls back to Days(0) instead of indexing past the
                    ' table.
                    If tempDay >= 0 And tempDay <= 6 Then tempart.SchDay = Days(tempDay) Else tempart.SchDay = Days(0)

                    tempart.SchHour = CType(tempHour, UInt16)
                    tempart.SchMin = CType(tempMin, UInt16)
                    tempart.SchDur = CType(tempDur, UInt16)
                    tempart.StrtPress = tempStrtPress
                    tempart.StpPress = tempStpPress
                    _SchCollection.Add(tempart)
                Next
                _PS.ParameterList = _SchCollection
            End If
        Next
    End Sub


    ''' <summary>
    ''' Rows whose type tag in column 2 contains "BIT" map the checkbox to a single bit of a shared
    ''' word; other rows use the whole word as the value.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Dim _CK As DK_MultiControls.DK_CheckBox = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _CK.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)

                If (ROW(2).ToString.Contains("BIT")) Then
                    'get bit value
                    Dim paramBitNo As Integer = GetBitValue(ROW(2))
                    ' The whole word is read, and GetBitParameterValue extracts only the bit
                    ' numbered by GetBitValue from the tag.
                    Dim paramValue As UInt16 = BytesToUshort(DK411_ConfigBuffer(paramx), DK411_ConfigBuffer(paramx + 1))
                    Dim value As Integer = GetBitParameterValue(paramValue, paramBitNo)

                    _CK.ParameterValue = value

                Else
                    Dim value As Integer = bytesToInt(DK411_ConfigBuffer(paramx), DK411_ConfigBuffer(paramx + 1))
                    _CK.ParameterValue = value
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Decodes seven 4-byte day entries from the row's offset. Day x starts at paramx + x*4, so day
    ''' 3 starts at paramx+12.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_WL(ByVal control As Control)
        Dim _WL As DK_MultiControls.WeeklyList = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _WL.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)


                For x As Byte = 0 To 6

                    ' ParameterDayIndx selects which day the following ParameterValue assignment
                    ' targets, so it must be set first.
                    _WL.ParameterDayIndx = x

                    Dim paramValue_Min As UInt16 = BytesToUshort(DK411_ConfigBuffer(paramx + (x * 4)), DK411_ConfigBuffer(paramx + (x * 4) + 1))
                    Dim paramValue_Hour As UInt16 = BytesToUshort(DK411_ConfigBuffer(paramx + (x * 4) + 2), DK411_ConfigBuffer(paramx + (x * 4) + 3))

                    ' The first word of each entry is the minute and the second is the hour,
                    ' combined by UshortToInt32 into one value for the control.
                    Dim paramValue As Int32 = UshortToInt32(paramValue_Min, paramValue_Hour)

                    _WL.ParameterValue = paramValue

                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the row's word, optionally narrows it, and selects it in the combo box. Any exception
    ''' raised while applying the value is caught and reported instead of propagating.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Dim _CB As DK_MultiControls.DK_ComboBox = control

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _CB.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)

                Dim size As Integer = DK411_ConfigBuffer.Length
                Dim paramValue As Integer
                paramValue = bytesToInt(DK411_ConfigBuffer(paramx), DK411_ConfigBuffer(paramx + 1))

                'Execute this to avoid code crash if data is undefined
                Try
                    ' A "_BIT" tag reduces the word to one bit; the "_LSDLNLd" tag keeps only the
                    ' low two bits, so a stored 6 becomes 2.
                    If InStr(ROW(2), "_BIT") Then
                        paramValue = GetBitParameterValue(paramValue, GetBitValue(ROW(2)))
                    ElseIf ROW(2) = "_LSDLNLd" Then
                        paramValue = paramValue And 3 'Make sure value is 0-3 range
                    End If
                    _CB.ReadValue = paramValue

                    ' Rows whose name contains "aOUTCONFIG" also refresh output text through
                    ' GetOutputTextFromControl, after the new value is set.
                    If InStr(ROW(0), "aOUTCONFIG") Then GetOutputTextFromControl(_CB)
                Catch ex As Exception
                    ' Column 4 supplies the parameter label, shown upper-cased in the warning.
                    Dim tempStr As String = ROW(4)
                    tempStr = tempStr.ToUpperInvariant
                    MessageBox.Show("Undefined Parameter Value: " & tempStr, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Column 9 gives the field length for masked text rows.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Dim _MK As DK_MultiControls.DK_MaskedBoxControl = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _MK.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                Dim BUFFER_array((ROW(9) - 1)) As Byte
                ' "_BX_CHAR" rows read ROW(9) characters starting at the offset. The control's
                ' StringLength is set before its value is assigned.
                If ROW(2).ToString.Contains("_BX_CHAR") Then
                    _MK.StringLength = ROW(9)
                    Dim ParamValue As String = ""
                    ParamValue = GetCharArrayFromBuffer(DK411_ConfigBuffer, paramx, ROW(9))
                    _MK.ReadValue = ParamValue
                ElseIf ROW(2).ToString = "_BYTE" Then

                    Dim ParamValue As String = ""
                    ' The unique ID comes from DK411_ConfigBuffer2, not from the main buffer. Its
                    ' 13 bytes, indices 0 to 12, become 26 hex digits, with a leading zero added
                    ' for values below 16, so byte 10 gives "0A". Any other "_BYTE" row leaves the
                    ' control with an empty string.
                    If ROW(0) = "aUniqID" Then
                        'Convert from DEC-> BYTE(NonHexFormat)->To HEX Format
                        For i = 0 To 12
                            If (DK411_ConfigBuffer2(i) < 16) Then ParamValue += "0"
                            ParamValue += String.Format("{0:x}", Hex(DK411_ConfigBuffer2(i)))
                        Next
                    End If
                    _MK.ReadValue = ParamValue

                End If
            End If
        Next
    End Sub

#End Region

#Region "Save Parameter to Buffer"
    ''' <summary>
    ''' Writes the input controller's configuration word to the row's offset, then writes its user
    ''' string at an address looked up by name.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)

        Dim _IC As DK_MultiControls.DK_InputControllerD650 = control

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = control.Name Then 'Is this our control
                Dim TempStr() As String
                ' Column 0 holds comma-separated text; its second item names the parameter whose
                ' address receives the user string.
                TempStr = (ROW(0).ToString).Split(",")
                'Get paramx
                Dim paramx As Integer = ROW(1)
                Dim inputNo As Integer
                Dim paramAddr As Integer = GetParameterAddress(TempStr(1))

                Dim paramValue As UInt16 = _IC.ReadParamterConfigValue

                Dim paramByte1, paramByte2 As Byte
                ' Splits the word into two bytes. For 0x1234, 0x34 goes to paramx and 0x12 to
                ' paramx+1.
                paramByte1 = paramValue And &HFF
                paramByte2 = (paramValue >> 8) And &HFF
                DK411_ConfigBuffer(paramx) = paramByte1
                DK411_ConfigBuffer(paramx + 1) = paramByte2

                inputNo = _IC.SetInputNo 'Get input no
                ' A negative input number means no input is selected, so only the configuration
                ' word is saved.
                If inputNo > -1 Then 'Save value only when a input is selected

                    Dim charArray As Char()
                    Dim i As Integer

                    charArray = _IC.GetUserString

                    'Save char array
                    For i = 0 To charArray.Length - 1

                        ' Each character is stored as one byte. CByte throws OverflowException for
                        ' a character code above 255. Only the string's own length is written, and
                        ' no terminator byte is added.
                        DK411_ConfigBuffer(paramAddr + i) = CByte(AscW(charArray(i)))

                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same layout as SaveParameterToBuffer_IC, except that each input owns its own 22-byte string
    ''' slot.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ICDK45MKII(ByVal control As Control)
        Dim _IC As DK_MultiControls.DK_InputControllerDK45MKII = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = control.Name Then 'Is this our control
                Dim TempStr() As String
                TempStr = (ROW(0).ToString).Split(",")
                'Get paramx
                Dim paramx As Integer = ROW(1)
                Dim inputNo As Integer
                Dim paramAddr As Integer = GetParameterAddress(TempStr(1))

                Dim paramValue As UInt16 = _IC.ReadParamterConfigValue

                Dim paramByte1, paramByte2 As Byte
                paramByte1 = paramValue And &HFF
                paramByte2 = (paramValue >> 8) And &HFF
                DK411_ConfigBuffer(paramx) = paramByte1
                DK411_ConfigBuffer(paramx + 1) = paramByte2

                inputNo = _IC.IsInputStringSelected 'Get input no
                If inputNo > -1 Then 'Save value only when a input is selected

                    Dim charArray As Char()
                    Dim i As Integer

                    ' Input 3 writes its string at paramAddr+66.
                    paramAddr += (inputNo * 22)

                    charArray = _IC.GetUserString

                    'Save char array
                    For i = 0 To charArray.Length - 1

                        DK411_ConfigBuffer(paramAddr + i) = CByte(AscW(charArray(i)))

                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Instead of writing bytes here, the control's name picks one of four sender pages. That
    ''' page's configuration is collected first, and then the matching parameter initialisation
    ''' runs. Any other name does nothing.
    ''' </summary>
    Private Sub SaveParameterToBuffer_SenderD650(ByVal control As Control)
        Dim _snd As DK_MultiControls.DK_SenderD650 = control
        'Transfer config 
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = control.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                Select Case control.Name
                    Case "BS_Cntrl_Sender01"
                        GetPageSnd1Config(_snd)
                        InitGetCnfgSnd0Prm()
                    Case "BS_Cntrl_Sender02"
                        GetPageSnd2Config(_snd)
                        InitGetCnfgSnd1Prm()
                    Case "BS_Cntrl_Sender03"
                        GetPageSnd3Config(_snd)
                        InitGetCnfgSnd2Prm()
                    Case "BS_Cntrl_Sender04"
                        GetPageSnd4Config(_snd)
                        InitGetCnfgSnd3Prm()
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies 48 screen-selection values into paramx+1 through paramx+48, leaving the byte at
    ''' paramx itself untouched.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim _SS As DK_MultiControls.DK_ScreenSelection = control

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = control.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                Dim pValue2 As Integer() = _SS.ReadParameterValue2
                For i As Integer = 0 To 47
                    ' CByte throws if an element lies outside 0..255, and the source array must
                    ' hold at least 48 elements.
                    DK411_ConfigBuffer(paramx + 1 + i) = CByte(pValue2(i))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the combo control's value as a two-byte word at the row's offset.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)

        Dim _CC As DK_MultiControls.DK_ComboControl3 = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _CC.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)

                Dim dataXX() As Byte = IntToByte(_CC.ReadValue)
                DK411_ConfigBuffer(paramx) = dataXX(0)
                DK411_ConfigBuffer(paramx + 1) = dataXX(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Like SaveParameterToBuffer_CC, but the "aMAXPWRCFGrct" parameter is stored divided by 10.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)

        Dim _CC As DK_MultiControls.DK_ComboControl3 = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _CC.Name Then 'Is this our control

                Dim paramx As Integer = ROW(1)
                'param address
                Dim value As Integer
                If ROW(0) = "aMAXPWRCFGrct" Then
                    ' The division yields a Double, and assigning it to an Integer rounds half to
                    ' even, so 125 stores 12 and 135 stores 14.
                    value = _CC.ReadValue / 10
                Else
                    value = _CC.ReadValue
                End If
                Dim dataXX() As Byte = IntToByte(value)
                DK411_ConfigBuffer(paramx) = dataXX(0)
                DK411_ConfigBuffer(paramx + 1) = dataXX(1)

            End If
        Next

    End Sub

    ''' <summary>
    ''' Writes the four address bytes in order from paramx to paramx+3.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)

        Dim _ISC As DK_MultiControls.DK_IPSelectControl = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = control.Name Then 'Is this our control
                'Skipping the Transfer of ROT value
                If ROW(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    Dim paramx As Integer = ROW(1)
                    'param address


                    Dim dataXX() As Byte = _ISC.ByteValue
                    DK411_ConfigBuffer(paramx) = dataXX(0)
                    DK411_ConfigBuffer(paramx + 1) = dataXX(1)
                    DK411_ConfigBuffer(paramx + 2) = dataXX(2)
                    DK411_ConfigBuffer(paramx + 3) = dataXX(3)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Stores the numeric control's value as a two-byte word; this is the inverse of
    ''' LoadParameterFromBuffer_NC.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)

        Dim _NC As DK_MultiControls.DK_NumericUpDown = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _NC.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                'param address
                Dim dataXX() As Byte = IntToByte(_NC.ReadValue)
                DK411_ConfigBuffer(paramx) = dataXX(0)
                DK411_ConfigBuffer(paramx + 1) = dataXX(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' For bit rows the save reads the current word, changes one bit and writes the word back.
    ''' Other flags packed into the same word are kept only if the buffer already holds their
    ''' values.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)

        Dim _CK As DK_MultiControls.DK_CheckBox = control
        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _CK.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)

                'store bit value
                If (ROW(2).ToString.Contains("BIT")) Then
                    'get bit no
                    Dim paramBitNo As Integer = GetBitValue(ROW(2))
                    Dim paramValue As Integer = _CK.ParameterValue

                    'modify
                    Dim paramwordValue As UInt16 = BytesToUshort(DK411_ConfigBuffer(paramx), DK411_ConfigBuffer(paramx + 1))
                    ' SetClearBIT updates paramwordValue in place, setting or clearing bit
                    ' paramBitNo according to the checkbox value.
                    SetClearBIT(paramwordValue, paramValue, paramBitNo)

                    'store
                    Dim bytes() As Byte = IntToByte(paramwordValue)
                    DK411_ConfigBuffer(paramx) = bytes(0)
                    DK411_ConfigBuffer(paramx + 1) = bytes(1)
                Else
                    Dim bytes() As Byte = IntToByte(_CK.ParameterValue)
                    DK411_ConfigBuffer(paramx) = bytes(0)
                    DK411_ConfigBuffer(paramx + 1) = bytes(1)
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Encodes the control's schedule list into the same 16-record, 12-byte layout that
    ''' LoadParameterFromBuffer_PS reads. The list must hold at least 16 entries.
    ''' </summary>
    Private Sub SaveParameterToBuffer_PS(ByVal control As Control)
        Dim _PS As DK_MultiControls.DK_SchedulerDK45MKII = control

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _PS.Name Then 'Is this our control

                Dim paramx As Integer = ROW(1)

                Dim _SchCollection As List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler) = _PS.ParameterList
                Dim byteArr(1) As Byte

                For i As Byte = 0 To 15
                    ' Pressures are multiplied back to tenths, so 25.3 is stored as 253.
                    byteArr = IntToByte(_SchCollection(i).StrtPress * 10)
                    DK411_ConfigBuffer(paramx + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 1 + (i) * 12) = byteArr(1)

                    ' The day is stored as its index in Days, and Array.IndexOf returns -1 for a
                    ' day not found there.
                    byteArr = IntToByte(Array.IndexOf(Days, _SchCollection(i).SchDay))
                    DK411_ConfigBuffer(paramx + 2 + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 3 + (i) * 12) = byteArr(1)

                    byteArr = IntToByte(_SchCollection(i).SchHour)
                    DK411_ConfigBuffer(paramx + 4 + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 5 + (i) * 12) = byteArr(1)

                    byteArr = IntToByte(_SchCollection(i).SchMin)
                    DK411_ConfigBuffer(paramx + 6 + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 7 + (i) * 12) = byteArr(1)

                    byteArr = IntToByte(_SchCollection(i).SchDur)
                    DK411_ConfigBuffer(paramx + 8 + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 9 + (i) * 12) = byteArr(1)

                    byteArr = IntToByte(_SchCollection(i).StpPress * 10)
                    DK411_ConfigBuffer(paramx + RqstEvntScd + (i) * 12) = byteArr(0)
                    DK411_ConfigBuffer(paramx + 11 + (i) * 12) = byteArr(1)
                Next

            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes seven 4-byte day entries, mirroring LoadParameterFromBuffer_WL.
    ''' </summary>
    Private Sub SaveParameterToBuffer_WL(ByVal control As Control)
        Dim _WL As DK_MultiControls.WeeklyList = control

        For Each ROW As System.Data.DataRow In DT_ParameterControls.Rows
            If ROW(7) = _WL.Name Then 'Is this our control
                Dim paramx As Integer = ROW(1)
                For x As Byte = 0 To 6
                    ' The day index has to be selected before ParameterValue is read, or the same
                    ' day's value is written each time.
                    _WL.ParameterDayIndx = x
                    Dim value As Integer = _WL.ParameterValue
                    ' IntToByte1 supplies four bytes, written to paramx + x*4 through paramx + x*4
                    ' + 3.
                    Dim dataXX() As Byte = IntToByte1(value)

                    DK411_ConfigBuffer(paramx + (x * 4)) = dataXX(0)
                    DK411_ConfigBuffer(paramx + (x * 4) + 1) = dataXX(1)
                    DK411_ConfigBuffer(paramx + (x * 4) + 2) = dataXX(2)
                    DK411_ConfigBuffer(paramx + (x * 4) + 3) = dataXX(3)

                Next
            End If
        Next
    End Sub
#End Region

End Class
End Namespace
