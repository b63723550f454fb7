' Moves a device's configuration between the device, a shared byte buffer (DK411_ConfigBuffer) and
' the custom controls on the form. ReadFromDevice runs a holding-register read into MBRdRegBuf,
' converts the result to bytes and then, when a tab other than the first is selected, asks each
' control group to refresh itself. WriteToDevice runs the reverse path: it collects values from
' the controls, packs them into register words and writes them. The LoadParameterFromBuffer_*
' routines all locate a control's rows in DT_ParameterControls by name (column 7). They then take
' the register address from column 1 and the field layout from columns 2, 3 and 9.
' SaveParameterToBuffer_IC mirrors the input-controller loader.
Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ''' <summary>
    ''' Status label that each transfer routine updates with Started, Successfull or Fail text.
    ''' </summary>
    Friend WithEvents TlStrp_ReadState As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Disabled while a transfer runs so the user cannot change tabs or start a second transfer
    ''' until the routine re-enables it.
    ''' </summary>
    Friend WithEvents Main_TabLeft As System.Windows.Forms.TabControl

#End Region

#Region "Read/Write Device"

    ''' <summary>
    ''' Reads the whole configuration and refreshes the screen. The tab control and read/write
    ''' buttons stay disabled from the start until the last two lines, on both the success and the
    ''' failure branch.
    ''' </summary>
    Private Sub ReadFromDevice()

        Me.Main_TabLeft.Enabled = False
        Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ' Clear read buffer
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

        ' The transfer is configured before the progress bar starts, with the same 64 and 53 that
        ' SetPrgrssBrVal receives; the write path uses 64, 64, 52 instead.
        SetMBVars(0, 64, 53)
        SetPrgrssBrVal(True, 64, 53, 1, 0)

        Me.TlStrp_ReadState.Text = "Read Started"
        ' Cleared before every transfer so a flag left from an earlier sequence cannot be taken
        ' for this one.
        Me.ReadSequenceSuccesfullyDone = False

        ' A return of 1 is the only success case; every other value takes the failure branch.
        If (Glb_ReadHoldingRegister() = 1) Then
            Me.TlStrp_ReadState.Text = "Read Successfull"
            ' The form can be closed while the read is running, so the progress bar is touched
            ' only if the form still exists.
            If (Not Me.IsDisposed) Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
            ' The byte conversion runs after every successful read, even when the first tab is
            ' selected and no control is redrawn.
            ConvertParametersToByte()
            'draw the parameters on screen
            If Main_TabLeft.SelectedIndex <> 0 Then
                ' Controls are refreshed first, then the process and IEC 104 components, all from
                ' the buffer that was just converted.
                Call UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                Call SetProcGUIComp()
                Call SetIEC104() 'Set IEC 104 parameters when reading from device
            End If
            ' Set after any successful read, whichever tab is selected.
            Me.ParameterRead = True

        Else
            Me.TlStrp_ReadState.Text = "Read Fail"
            If (Not Me.IsDisposed) Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
        End If

        Me.Main_TabLeft.Enabled = True
        Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

    ''' <summary>
    ''' The unlock result is captured first, but the screen values are gathered and converted into
    ''' the write buffer whatever it returned. Only the register write itself depends on the unlock
    ''' returning 1. If the unlock fails, the status label keeps its previous text.
    ''' </summary>
    Private Sub WriteToDevice()

        Dim intRetVal As Integer

        Me.Main_TabLeft.Enabled = False
        Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        intRetVal = UnLockDevCnfgRdPassWord()

        'get parameter values from screen
        Call UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ' Process and IEC 104 values are collected after the generic controls, so they are in the
        ' buffer before the conversion below packs it.
        Call GetProcGUIComp()
        Call GetIEC104Comp()    'Get IEC 104 parameters when writing to device
        'copy parameters to SP
        Call ConvertParametersToIntWithoutCalibrationBlock()

        If (intRetVal = 1) Then

            ' Write setup uses the same second and third values as the progress bar call after it.
            SetMBVars(64, 64, 52)
            SetPrgrssBrVal(True, 64, 52, 1, 0)
            Me.TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False

            ' As with the read, only a return of 1 counts as success.
            If (Glb_WriteMultiRegister() = 1) Then
                Me.TlStrp_ReadState.Text = "Write Successfull"
                If (Not Me.IsDisposed) Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            Else
                Me.TlStrp_ReadState.Text = "Write Fail"
                If (Not Me.IsDisposed) Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If

        End If

        Me.Main_TabLeft.Enabled = True
        Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

    ''' <summary>
    ''' Sends the PC's current date and time as seven 16-bit registers. The Try block makes sure an
    ''' exception still reaches the re-enabling lines after it.
    ''' </summary>
    Private Sub WriteRTCtoDevice()
        Dim IntRet As Integer
        Try
            Me.Main_TabLeft.Enabled = False
            Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            IntRet = UnLockDevCnfgRdPassWord()

            ' The time is packed into MBWrRegBuf before the unlock result is checked, so the write
            ' buffer is overwritten even when no write follows.
            ConvBytesToInt(SetRTCtoDevice())

            If IntRet = 1 Then
                ' Seven registers, one for each time field that SetRTCtoDevice produces.
                SetMBVars(8192, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)

                Me.TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False

                If (Glb_WriteMultiRegister() = 1) Then
                    Me.TlStrp_ReadState.Text = "RTC Write Successfull"
                    If (Not Me.IsDisposed) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    Me.TlStrp_ReadState.Text = "RTC Write Fail"
                    If (Not Me.IsDisposed) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If
            End If

        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteRTCtoDevice() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
        Me.Main_TabLeft.Enabled = True
        Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Builds a 14-byte array of seven two-byte fields in this order: year, month, day, day of
    ''' week, hour, minute, second. Year lands in bytes 0 and 1 and second in bytes 12 and 13. On an
    ''' exception the array is returned with only the fields filled so far.
    ''' </summary>
    Private Function SetRTCtoDevice() As Byte()
        Dim RetByteArray(13) As Byte
        Try

            Dim intarray(6) As Integer

            Dim TmNow As DateTime = Now
            intarray(0) = TmNow.Year
            intarray(1) = TmNow.Month
            intarray(2) = TmNow.Day
            ' DayOfWeek counts from Sunday as 0 to Saturday as 6.
            intarray(3) = CInt(TmNow.DayOfWeek)
            intarray(4) = TmNow.Hour
            intarray(5) = TmNow.Minute
            intarray(6) = TmNow.Second
            Dim intVal As Integer
            For intVal = 0 To intarray.Length - 1
                Dim BytesArray As Byte()
                ' Only the first two bytes that IntToByte returns are kept. Each field occupies
                ' bytes 2*i and 2*i+1, so field 3 fills bytes 6 and 7.
                BytesArray = IntToByte(intarray(intVal))
                RetByteArray(intVal * 2) = BytesArray(0)
                RetByteArray((intVal * 2) + 1) = BytesArray(1)
            Next

        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/SetRTCtoDevice() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
        Return RetByteArray
    End Function

    ''' <summary>
    ''' Packs byte pairs into MBWrRegBuf words from index 0. The odd-index byte becomes the high
    ''' byte and the even-index byte the low one, so bytes 0x34, 0x12 give 0x1234. A 14-byte array
    ''' fills words 0 to 6.
    ''' </summary>
    Private Sub ConvBytesToInt(ByVal refByteArray As Byte())
        Try
            Dim intCounter As Integer
            For intCounter = 0 To CInt((refByteArray.Length / 2D) - 1)

                MBWrRegBuf(intCounter) = Convert.ToUInt16(Convert.ToUInt16(refByteArray((intCounter * 2) + 1)) << 8) Or Convert.ToUInt16(refByteArray((intCounter * 2)))

            Next

        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_411/ConvBytesToInt() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region


#Region "Copy parameters to buffer"

    ''' <summary>
    ''' Loads an input-controller control. The 16-bit config value is little-endian at the register
    ''' address, and an optional 22-character user string is read from a separate area. The string
    ''' area's base comes from GetParameterAddress applied to the second comma-separated part of
    ''' column 0.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        Try
            Dim Datarow As DataRow
            Dim inputController As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
            Dim RegisterAddress As Integer
            Dim intIndex As Integer
            Dim splitparameter As String()
            Dim InputControllerNumber As Integer
            Dim intConfigValue As UInt16 = 0
            Dim intByte0 As UInt16 = 0
            Dim intByte1 As UInt16 = 0
            For Each Datarow In DT_ParameterControls.Rows
                If Datarow(7) = control.Name Then
                    splitparameter = Datarow(0).ToString.Split(CChar(","))
                    RegisterAddress = CInt(Datarow(1))
                    InputControllerNumber = GetParameterAddress(splitparameter(1))
                    'Format the parameter value
                    intByte0 = Convert.ToUInt16(Me.DK411_ConfigBuffer(RegisterAddress))
                    ' Bytes 0x05 at the address and 0x01 after it combine to 0x0105, which is 261.
                    intByte1 = Convert.ToUInt16(Me.DK411_ConfigBuffer(RegisterAddress + 1)) << 8
                    intConfigValue = intByte0 Or intByte1
                    inputController.ReadParamterConfigValue = intConfigValue
                    ' A negative index means no user string is selected, and the string area is
                    ' then left unread.
                    intIndex = inputController.IsInputStringSelected
                    If intIndex > -1 Then
                        ' Each string slot is 22 bytes wide, so index 2 starts 44 bytes past the
                        ' base and reads bytes base+44 to base+65.
                        InputControllerNumber += (intIndex * 22)
                        Dim tempChar(21) As Char
                        For durden As Integer = 0 To 21
                            ' Each byte becomes one character by its code value.
                            tempChar(durden) = ChrW(Me.DK411_ConfigBuffer(InputControllerNumber + durden))
                        Next
                        inputController.GetUserString = tempChar
                    End If
                End If
            Next
        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/LoadParameterFromBuffer_IC() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Copies 48 bytes into the screen-selection control, from the byte after the register address
    ''' through address+48. The byte at the register address itself is not passed.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Dim UnsignedshortScreen As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intCounter As Integer
        Dim intParameterValue As Integer()
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = control.Name Then
                RegisterAddress = CInt(Datarow(1))
                ReDim intParameterValue(47)
                intCounter = 0
                For intAddrs As Integer = RegisterAddress + 1 To RegisterAddress + 1 + 47
                    intParameterValue(intCounter) = Me.DK411_ConfigBuffer(intAddrs)
                    intCounter += 1
                Next
                UnsignedshortScreen.ReadParameterValue2 = intParameterValue
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hands the four bytes starting at the register address to the control unchanged.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Dim inputSelectController As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim ByteCharArray As Byte()
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = control.Name Then
                RegisterAddress = CInt(Datarow(1))
                ReDim ByteCharArray(3)
                'Copy the parameter from the input array to GUI
                ByteCharArray(0) = Me.DK411_ConfigBuffer(RegisterAddress)
                ByteCharArray(1) = Me.DK411_ConfigBuffer(RegisterAddress + 1)
                ByteCharArray(2) = Me.DK411_ConfigBuffer(RegisterAddress + 2)
                ByteCharArray(3) = Me.DK411_ConfigBuffer(RegisterAddress + 3)
                inputSelectController.ByteValue = ByteCharArray
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads a combo control from a 16-bit register. Column 2 names the bit field when several
    ''' parameters share the register. Taking register 0x1234 as an example, bits 0-5 give 52, which
    ''' PulseMeasure turns into 450. Bits 6-9 give 72 And 15 = 8. Bits 10-14 give (0x1234 And
    ''' 0x7C00) &gt;&gt; 10 = 4.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Dim combocontrol As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intParameterValue As UShort
        Try
            For Each Datarow In DT_ParameterControls.Rows
                If Datarow(7) = combocontrol.Name Then
                    RegisterAddress = CInt(Datarow(1))
                    intParameterValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                    'Remove the extra bits from values that share a register
                    If Datarow(2).ToString = "_BIT0d,_BIT5d" Then
                        intParameterValue = intParameterValue And 63
                        intParameterValue = PulseMeasure(intParameterValue)
                        combocontrol.ReadValue = intParameterValue
                    ElseIf Datarow(2).ToString = "_BIT6d,_BIT9d" Then
                        intParameterValue = intParameterValue >> 6
                        intParameterValue = intParameterValue And 15
                        combocontrol.ReadValue = intParameterValue
                    ElseIf Datarow(2).ToString = "_BIT10d,_BIT14d" Then
                        ' 31744 is 0x7C00, which keeps bits 10 to 14 before the shift, so the
                        ' result lies between 0 and 31.
                        intParameterValue = intParameterValue And 31744
                        intParameterValue = intParameterValue >> 10
                        combocontrol.ReadValue = intParameterValue
                    Else
                        ' Register 2070 is matched as text on column 1 and shown at ten times the
                        ' stored value.
                        If Datarow(1).ToString = "2070" Then
                            combocontrol.ReadValue = intParameterValue * 10
                        Else
                            combocontrol.ReadValue = intParameterValue
                        End If

                    End If
                End If
            Next
        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/LoadParameterFromBuffer_CC() -->" & vbNewLine & combocontrol.Name & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Maps a stored index to a value on a stepped scale. Indices 0-9 map to themselves. After that
    ''' the steps widen: 10-19 step by 2 from 10, 20-29 by 5 from 30, 30-39 by 10 from 80, and 40-50
    ''' by 20 from 180. From 51 up the steps are 50 from 400. For example, 25 gives 30+5*5 = 55, and
    ''' 63, the largest 6-bit index, gives 1000.
    ''' </summary>
    Private Function PulseMeasure(ByVal n As UInt16) As UInt16

        PulseMeasure = If(n < 10, n, If(n < 20, 10 + (n - 10) * 2, If(n < 30, 30 + (n - 20) * 5, If(n < 40, 80 + (n - 30) * 10, If(n < 51, 180 + (n - 40) * 20, 400 + (n - 51) * 50)))))

    End Function

    ''' <summary>
    ''' Reverses PulseMeasure using the same band edges. Integer division drops a value that lies
    ''' between two steps to the lower index, so 55 and 57 both give 25. Values that PulseMeasure
    ''' produces round-trip exactly, for example 28 to 19 and 380 to 50.
    ''' </summary>
    Private Function InversePulseMeasure(ByVal value As UInt16) As UInt16

        InversePulseMeasure = If(value < 10, value, If(value < 30, 10 + (value - 10) \ 2, If(value < 80, 20 + (value - 30) \ 5, If(value < 180, 30 + (value - 80) \ 10, If(value < 400, 40 + (value - 180) \ 20, 51 + (value - 400) \ 50)))))

    End Function

    ''' <summary>
    ''' Plain 16-bit load with no bit masking, built by bytesToInt from the byte at the register
    ''' address and the next one.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC2(ByVal control As Control)
        Dim combocontrol As DK_MultiControls.DK_ComboControl2
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intParameterValue As Integer

        Try
            combocontrol = CType(control, DK_MultiControls.DK_ComboControl2)

            For Each Datarow In DT_ParameterControls.Rows
                If Datarow(7) = combocontrol.Name Then


                    RegisterAddress = CInt(Datarow(1))
                    intParameterValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                    combocontrol.ReadValue = intParameterValue

                End If
            Next

        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/LoadParameterFromBuffer_CC2() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same whole-register load as the combo control above, for numeric up-down controls.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Dim numericveUpDown As DK_MultiControls.DK_NumericUpDown
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intParameterValue As Integer
        Try
            numericveUpDown = CType(control, DK_MultiControls.DK_NumericUpDown)
            For Each Datarow In DT_ParameterControls.Rows
                If Datarow(7) = numericveUpDown.Name Then
                    RegisterAddress = CInt(Datarow(1))
                    intParameterValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                    numericveUpDown.ReadValue = intParameterValue
                End If
            Next
        Catch ex As Exception
            If ciInDebugMode = DebugON Then
                MessageBox.Show("frmGlobalMain_OG0201/LoadParameterFromBuffer_NC() -->" & vbNewLine & ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads a check box. When column 2 mentions BIT, only the single bit that GetBitValue names is
    ''' taken from the register; otherwise the whole register value is passed.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Dim checkbox As DK_MultiControls.DK_CheckBox = CType(control, DK_MultiControls.DK_CheckBox)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim parameterBitNumber As Integer
        Dim intParameterValue As UInt16
        Dim intchkbValue As Integer
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = checkbox.Name Then
                RegisterAddress = CInt(Datarow(1))
                If Datarow(2).ToString.Contains("BIT") Then
                    parameterBitNumber = GetBitValue(Datarow(2))
                    intParameterValue = Me.BytesToUshort(DK411_ConfigBuffer(RegisterAddress), DK411_ConfigBuffer(RegisterAddress + 1))
                    intchkbValue = GetBitParameterValue(intParameterValue, parameterBitNumber)
                    checkbox.ParameterValue = intchkbValue
                Else
                    Dim intParameterDefaultValue As Integer
                    intParameterDefaultValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                    checkbox.ParameterValue = intParameterDefaultValue
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads a combo box. Column 3 = BIT together with one of the exact column 2 patterns selects a
    ''' bit field; any other row passes the whole register. When the control rejects the value, the
    ''' exception is turned into a warning that names the parameter (column 4, upper-cased) and the
    ''' loop goes on.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Dim combobox As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intParameterValue As UInt16
        Dim boolExec As Boolean
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = combobox.Name Then
                RegisterAddress = CInt(Datarow(1))
                intParameterValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                Try
                    If Datarow(7) = "CB_Cntrl_ModemSelection" Then
                        ' Modem selection values above 1 are shown as 1.
                        If intParameterValue > 1 Then intParameterValue = 1
                    End If
                    If Datarow(1).ToString = "2070" Then
                        boolExec = True
                    End If
                    If (Datarow(3).ToString = "BIT") And (Datarow(2).ToString = "_BIT12d") Then
                        intParameterValue = intParameterValue >> 12
                        intParameterValue = intParameterValue Mod 2
                    ElseIf (Datarow(3).ToString = "BIT") And (Datarow(2).ToString = "_BIT13d,_BIT14d,_BIT15d") Then
                        ' After the shift only bits 13-15 are left, giving 0 to 7.
                        intParameterValue = intParameterValue >> 13
                    ElseIf (Datarow(3).ToString = "BIT") And (Datarow(2).ToString = "_BIT0d,_BIT1d,_BIT2d,_BIT3d,_BIT4d,_BIT5d,_BIT6d") Then
                        ' Keeps bits 0-6 and caps the result at 8. Register 133 gives 5, while 127
                        ' gives 8.
                        intParameterValue = intParameterValue And 127
                        If intParameterValue > 8 Then intParameterValue = 8
                    ElseIf (Datarow(3).ToString = "BIT") And (Datarow(2).ToString = "_BIT8d,_BIT9d") Then
                        intParameterValue = intParameterValue >> 8
                        intParameterValue = intParameterValue And 3
                        ' Only a two-bit field equal to 1 is kept; 0, 2 and 3 all show as 0, so
                        ' 0x0300 gives 0 and 0x0100 gives 1.
                        If intParameterValue <> 1 Then intParameterValue = 0
                    ElseIf (Datarow(3).ToString = "BIT") And (Datarow(2).ToString = "_BIT15d__") Then
                        ' Takes the top bit alone, giving 0 or 1.
                        intParameterValue = intParameterValue >> 15
                        intParameterValue = intParameterValue Mod 2
                    End If
                    combobox.ReadValue = intParameterValue
                Catch ex As Exception
                    Dim strParametersName As String = Datarow(4)
                    strParametersName = strParametersName.ToUpperInvariant
                    MessageBox.Show("Undefined Parameter Value: " & strParametersName, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Whole-register combo box load with no bit handling. As in LoadParameterFromBuffer_CB, a
    ''' value the control rejects produces a warning instead of stopping the loop.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB_STD(ByVal control As Control)
        Dim combobox As DK_MultiControls.DK_ComboBox_Std = CType(control, DK_MultiControls.DK_ComboBox_Std)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim intParameterValue As Integer
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = combobox.Name Then
                RegisterAddress = CInt(Datarow(1))
                intParameterValue = Me.bytesToInt(DK411_ConfigBuffer(RegisterAddress), Me.DK411_ConfigBuffer(RegisterAddress + 1))
                Try
                    combobox.ReadValue = intParameterValue
                Catch ex As Exception
                    Dim strParametersName As String = Datarow(4)
                    strParametersName = strParametersName.ToUpperInvariant
                    MessageBox.Show("Undefined Parameter Value: " & strParametersName, "WARNING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Loads a text field whose length in bytes comes from column 9. Only rows whose column 2
    ''' contains _BX_CHAR are read; for other rows the control keeps its current text.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Dim maskedBox As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)
        Dim Datarow As DataRow
        Dim RegisterAddress As Integer
        Dim ByteCharArray As Byte()
        Dim boolExec As Boolean
        Dim charvalue As String
        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = maskedBox.Name Then
                If Datarow(1).ToString = "1796" Then
                    boolExec = True
                End If
                RegisterAddress = CInt(Datarow(1))
                ReDim ByteCharArray(CInt(Datarow(9)) - 1)
                If Datarow(2).ToString.Contains("_BX_CHAR") Then
                    charvalue = ""
                    ' Reads the column 9 byte count starting at the register address.
                    charvalue = GetCharArrayFromBuffer(DK411_ConfigBuffer, RegisterAddress, CInt(Datarow(9)))
                    maskedBox.ReadValue = charvalue
                End If
            End If
        Next
    End Sub
#End Region

#Region "Copy parameters from configuration screens to variables"

    ''' <summary>
    ''' Mirror of LoadParameterFromBuffer_IC. It uses the same row lookup, the same little-endian
    ''' register layout and the same 22-byte string slots, so a value loaded and saved without
    ''' change returns to the same bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Dim Datarow As DataRow
        Dim inputController As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
        Dim RegisterAddress As Integer
        Dim intIndex As Integer
        Dim splitparameter As String()
        Dim InputControllerNumber As Integer
        Dim intConfigValue As UInt16
        Dim intByte0 As Byte = 0
        Dim intByte1 As Byte = 0

        For Each Datarow In DT_ParameterControls.Rows
            If Datarow(7) = control.Name Then
                splitparameter = Datarow(0).ToString.Split(CChar(","))
                RegisterAddress = CInt(Datarow(1))
                InputControllerNumber = GetParameterAddress(splitparameter(1))
                'Format the parameter value
                intConfigValue = inputController.ReadParamterConfigValue
                ' The low byte goes to the register address and the high byte to the next one, so
                ' 261 is stored as 5 then 1.
                intByte0 = intConfigValue And 255
                intByte1 = (intConfigValue >> 8) And 255

                DK411_ConfigBuffer(RegisterAddress) = intByte0
                DK411_ConfigBuffer(RegisterAddress + 1) = intByte1
                intIndex = inputController.IsInputStringSelected
                ' A negative index leaves the string area as it is.
                If intIndex > -1 Then
                    ' Same slot arithmetic as the loader: base plus 22 bytes for each index.
                    InputControllerNumber += (intIndex * 22)
                    Dim TempUserString() As Char
                    TempUserString = inputController.GetUserString()
                    For durden As Integer = 0 To TempUserString.Length - 1
                        ' Writes exactly as many bytes as the string has, while the load side
                        ' reads back 22. A character above 255 keeps only its low byte.
                        DK411_ConfigBuffer(InputControllerNumber + durden) = CByte(AscW(TempUserString(durden)) And 255)
                    Next
                End If

            End If
        Next
    End Sub

#End Region

End Class
End Namespace
