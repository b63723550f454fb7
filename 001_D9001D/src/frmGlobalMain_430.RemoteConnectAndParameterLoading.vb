' Connects the D430 configuration form to a remote device, reads and writes its parameter block,
' and fills parameter controls from the shared configuration buffer. Remote_Connect chooses a
' routine from ConnectionDataPack.ConnectionType. Each routine calls FindDevice, which reads three
' identity registers, and the hex ID text decides whether the main buttons are enabled or cleared.
' ReadFromDevice and WriteToDevice first write the unlock register, then move the parameter block
' with register calls prepared through SetMBVars. The LoadParameterFromBuffer routines find a
' control's row in DT_ParameterControls by name in column 7, take the buffer offset from column 1,
' and decode bytes from DK124_ConfigBuffer into the control.
Imports System.Runtime.ExceptionServices
Imports DK_MultiControls
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a channel configuration control from one DT_ParameterControls row: column 7 gives the
    ''' name, columns 14 and 15 the position, and columns 19 and 20 comma-separated lists for the
    ''' voltage and KL choices. The control is returned without being added to any container, so the
    ''' caller must place it.
    ''' </summary>
    Private Function Create_ChnConfig_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim Gb_DK_ChannelConfigD430 As New DK_MultiControls.DK_ChannelConfigD430()

        ' Split cuts only at commas, so "1, 2,5" yields "1", " 2" and "5", with the space kept in
        ' the second entry.
        Dim ListVoltString As String = tmpRow.Item(19).ToString()
        Dim ListVoltTable() As String = ListVoltString.Split(","c)

        Dim ListKLString As String = tmpRow.Item(20).ToString()
        Dim ListKLTable() As String = ListKLString.Split(","c)


        With Gb_DK_ChannelConfigD430
            .Name = tmpRow.Item(7)                                              'Holds the control's name.
            .Left = tmpRow.Item(14)                                             'Holds the distance, in pixels, between the left edge of the control and the left edge of its container's client area.

            .Top = tmpRow.Item(15)                                              'Holds the distance, in pixels, between the top edge of the control and the top edge of its container's client area.
            .UpdateListVolt = ListVoltTable                                     'Updates available Gain Voltage List
            .UpdateListKL = ListKLTable                                         'Updates available Gain Kl List
            ' Update is called last, after both lists are assigned.
            .Update()
        End With


        Return Gb_DK_ChannelConfigD430

    End Function

    ''' <summary>
    ''' Writes the value 3282 to a single register and returns 1 only when Glb_WriteSingleRegister
    ''' returns 1; any other result or an exception gives 0. ReadFromDevice and WriteToDevice call
    ''' this first and move the parameter block only on 1.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Try
            Dim Hr_WriteSuccess As Byte = 0

            ' MBRegisterDataVar is set before SetMBVars and the single-register write that follow.
            MBRegisterDataVar = 3282
            SetMBVars(&H4000, 1, 1)
            Hr_WriteSuccess = Glb_WriteSingleRegister()
            ' The 100 ms pause runs after every write attempt, successful or not, before control
            ' returns to the caller.
            System.Threading.Thread.Sleep(100)


            If Hr_WriteSuccess = 1 Then
                Return 1
            Else
                Return 0
            End If

        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Reads three holding registers, copies them into DevTypInfo, and builds the identity text
    ''' shown in TlStrpLbl1_DeviceID. Returns "Device Not Found" when the read fails or formatting
    ''' throws, and an empty string only when an exception escapes that inner handler. The connect
    ''' routines search the result for "D430".
    ''' </summary>
    Public Function FindDevice() As String
        Try

            Dim DevTypeInfoStr As String = ""

            ' Prepares the read whose results are then taken from MBRdRegBuf(0) to MBRdRegBuf(2).
            SetMBVars(&H5546, 3, 1)

            If Glb_ReadHoldingRegister() = 1 Then
                Try
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)

                    ' The ID is shown as at least four hex digits: a register value of 54320
                    ' becomes "D430", the text the connect routines search for.
                    DevTypeInfoStr = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    ' The hardware version is printed unscaled with one decimal, so 3 becomes
                    ' "3.0". InvariantCulture keeps the dot separator under any system locale.
                    DevTypeInfoStr = DevTypeInfoStr & " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                    ' The software version is stored in tenths, so a raw 23 divides to 2.3 and
                    ' prints as "2.3".
                    Dim Value As Double = MBRdRegBuf(1)
                    Dim Result As Double = Value / 10
                    DevTypeInfoStr = DevTypeInfoStr & " - SW Ver: " & Result.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

                Catch ex As Exception
                    DevTypeInfoStr = "Device Not Found"
                End Try
            Else
                DevTypeInfoStr = "Device Not Found"
            End If
            ' The label is updated on both the found and the not-found paths before the text is
            ' returned.
            TlStrpLbl1_DeviceID.Text = DevTypeInfoStr
            Return DevTypeInfoStr

        Catch ex As Exception
            If False Then MsgBox("frmGlobalMain_430/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Dispatches on the connection type; a type not listed runs no connect routine. Afterwards,
    ''' when connected with CancelMonitoring set, it consumes the FirstTimeDataReady flag that the
    ''' routines raise. The read buttons are enabled once and the flag is reset, so later calls do
    ''' not repeat this.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case ConnectionTypes.SCADA
                Remote_SCADA_Connect()
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        ' And evaluates both operands here, and both must be True to enter.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks the identity of a link that ConnectStatus already marks as open. On a D430 match it
    ''' enables the main buttons, disables BtMdTlStrpMnItm and shows connection image 1. Otherwise,
    ''' or when not connected, ClrMainFrmBtn resets the buttons and the image is removed.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim DevTypeInfoString As String

        If ConnectStatus Then

            ' These flags are set only when connected, so a failed attempt leaves
            ' FirstTimeDataReady as it was.
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring


            DevTypeInfoString = FindDevice()

            ' InStr returns a 1-based position or 0, and VB treats any nonzero value as True, so a
            ' match anywhere counts. "Device Not Found" and an empty string never match.
            If InStr(DevTypeInfoString, "D430") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)                ' Define connection Type - Remote TCP
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Follows the same steps as the TCP routine, including connection image 1; only the connection
    ''' type that selects it differs.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        Dim DevTypeInfoString As String

        If ConnectStatus Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            DevTypeInfoString = FindDevice()

            If InStr(DevTypeInfoString, "D430") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)                ' Define connection Type - Remote TCP
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Matches the TCP routine but shows connection image 2. Its last line enables BtMdTlStrpMnItm
    ''' on every path, replacing the False set on a match or by ClrMainFrmBtn.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim DevTypeInfoString As String

        If ConnectStatus Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            DevTypeInfoString = FindDevice()

            If InStr(DevTypeInfoString, "D430") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(2)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

        BtMdTlStrpMnItm.Enabled = True

    End Sub
    ''' <summary>
    ''' Unlike the other routines, it sets the flags before checking ConnectStatus, so
    ''' FirstTimeDataReady becomes True even when not connected. BtMdTlStrpMnItm is not changed on a
    ''' match, and connection image 0 is used.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        Dim DevTypeInfoString As String

        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring


        If ConnectStatus Then
            DevTypeInfoString = FindDevice()

            If InStr(DevTypeInfoString, "D430") Then
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)             ' Define connection Type - Remote Serial
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If


    End Sub
    ''' <summary>
    ''' Turns the write button on but never off, so it keeps its earlier state when
    ''' DeviceIsWriteable is False.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadDataLogFromDevice.Enabled = True

        If DeviceIsWriteable Then Btn_WrToDev.Enabled = True
    End Sub
    ''' <summary>
    ''' Disables the read and write buttons and the menu item, clears SimButEnb, and sets all three
    ''' status LEDs to image 0. Btn_ReadDataLogFromDevice is left as it is.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False

        BtMdTlStrpMnItm.Enabled = False

        SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub
    ''' <summary>
    ''' The Enabled check makes a call on a stopped timer do nothing.
    ''' </summary>
    Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Locks the tab control and the read/write buttons, unlocks the device, then reads the
    ''' parameter block. On success, ConvertParametersToByte runs before any GUI refresh, and the
    ''' GUI objects are refreshed only when a tab other than the first is selected. If the unlock
    ''' fails, nothing is read and the status text stays unchanged. The tab and buttons are restored
    ''' on every path that does not throw.
    ''' </summary>
    Private Sub ReadFromDevice()
        Main_TabLeft.Enabled = False
        Dim ReturnValue As Integer
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReturnValue = UnLockDevCnfgRdPassWord()
        If ReturnValue = 1 Then
            ' Zeroing before the request means any position the read leaves unwritten holds 0
            ' rather than data from a previous read.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' WriteToDevice passes the same arguments (0, 16, 50), so read and write cover the
            ' same register block.
            SetMBVars(0, 16, 50)
            SetPrgrssBrVal(True, 16, 50, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False
            ReturnValue = Glb_ReadHoldingRegister()
            If ReturnValue = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"
                ' The IsDisposed guard skips the progress bar update if the form was closed during
                ' the blocking read.
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                ConvertParametersToByte()
                If Not Main_TabLeft.SelectedIndex = 0 Then UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                ' ParameterRead is set only after a successful read.
                ParameterRead = True
            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    ''' <summary>
    ''' Converts GUI values into the buffer before it checks the unlock result, so the buffer is
    ''' refreshed from the controls even when the unlock fails and nothing is written. The status
    ''' strip reports start, success or failure only when the unlock succeeded.
    ''' </summary>
    Private Sub WriteToDevice()
        Main_TabLeft.Enabled = False
        Dim ReturnValue As Integer
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReturnValue = UnLockDevCnfgRdPassWord()

        ' Order matters here: the controls are copied into the parameters first, then
        ' ConvertParametersToInt prepares them for the multi-register write.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()

        If ReturnValue = 1 Then
            SetMBVars(0, 16, 50)
            SetPrgrssBrVal(True, 16, 50, 1, 0)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False
            ReturnValue = Glb_WriteMultiRegister()
            If ReturnValue = 1 Then
                TlStrp_ReadState.Text = "Write Successfull"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            Else
                TlStrp_ReadState.Text = "Write Fail"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
        End If

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub
    ''' <summary>
    ''' For an input controller whose name matches column 7, decodes a 16-bit value, then copies a
    ''' 22-character user string if the control reports a selection. Any exception, such as a bad
    ''' cast or an index past the buffer end, is swallowed and can leave the control partly updated.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        Try
            Dim Screen As DK_InputController411 = CType(control, DK_InputController411)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = control.Name Then

                    Dim TempArrListString As String = Row.Item(0).ToString()
                    ' Column 0 is a comma list whose second entry goes to GetParameterAddress, so
                    ' a list with fewer than two entries throws and the load stops.
                    Dim TempArrList() As String = TempArrListString.Split(","c)

                    Dim BufferAddress As Integer = Row.Item(1)
                    Dim MBaddress As Integer
                    Dim StrngSlctIndxValue As Integer

                    Dim value1 As UInt16
                    Dim value2 As UInt16
                    Dim VALUE As UInt16

                    MBaddress = GetParameterAddress(TempArrList(1))

                    ' The value is little-endian, with the low byte at BufferAddress and the high
                    ' byte at BufferAddress + 1; bytes 0x34 and 0x12 give 0x1234.
                    value1 = Convert.ToUInt16(DK124_ConfigBuffer(BufferAddress))
                    value2 = Convert.ToUInt16(DK124_ConfigBuffer(BufferAddress + 1)) << 8
                    VALUE = CType(value1 Or value2, UInt16)
                    Screen.ReadParamterConfigValue = VALUE

                    ' A result of -1 means no string is selected, and the string copy is skipped.
                    StrngSlctIndxValue = Screen.IsInputStringSelected

                    If StrngSlctIndxValue > -1 Then
                        ' Strings sit back to back in 22-byte slots, so index 2 starts 44
                        ' positions after the base address.
                        MBaddress = MBaddress + StrngSlctIndxValue * 22
                        Dim tmpReadUserString(21) As Char
                        For ctr = 0 To 21
                            ' Each buffer value becomes one character through ChrW.
                            tmpReadUserString(ctr) = ChrW(DK124_ConfigBuffer(MBaddress + ctr))
                        Next
                        Screen.GetUserString = tmpReadUserString
                    End If

                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_409Pro/LoadParameterFromBuffer_IC()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Copies 48 buffer values into an integer array for a screen selection control. The copy
    ''' starts one past BufferAddress, so the value at BufferAddress itself is skipped: for
    ''' BufferAddress 100 it takes positions 101 to 148.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Try
            Dim Screen As DK_ScreenSelection = CType(control, DK_ScreenSelection)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = control.Name Then

                    Dim BufferAddress As Integer = Row.Item(1)
                    ' An upper bound of 47 gives 48 elements, one for each loop pass.
                    Dim ParameterVal(47) As Integer
                    Dim i As Integer = 0

                    For ctr = BufferAddress + 1 To BufferAddress + 1 + 47
                        ParameterVal(i) = DK124_ConfigBuffer(ctr)
                        i += 1
                    Next

                    Screen.ReadParameterValue2 = ParameterVal

                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_USS() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as LoadParameterFromBuffer_USS, but for the DK_ScreenSelection_124 control
    ''' type and its own ReadParameterValue2.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS_124(ByVal control As Control)
        Try
            Dim Screen As DK_ScreenSelection_124 = CType(control, DK_ScreenSelection_124)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = control.Name Then

                    Dim BufferAddress As Integer = Row.Item(1)
                    Dim ParameterVal(47) As Integer
                    Dim i As Integer = 0

                    For ctr = BufferAddress + 1 To BufferAddress + 1 + 47
                        ParameterVal(i) = DK124_ConfigBuffer(ctr)
                        i += 1
                    Next

                    Screen.ReadParameterValue2 = ParameterVal

                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_USS_124() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Copies four consecutive bytes starting at BufferAddress into the IP select control in buffer
    ''' order, with no byte swapping.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Try
            Dim Screen As DK_IPSelectControl = CType(control, DK_IPSelectControl)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = control.Name Then
                    Dim BufferAddress As Integer = Row.Item(1)
                    Dim ParameterVal(3) As Byte

                    ParameterVal(0) = DK124_ConfigBuffer(BufferAddress)
                    ParameterVal(1) = DK124_ConfigBuffer(BufferAddress + 1)
                    ParameterVal(2) = DK124_ConfigBuffer(BufferAddress + 2)
                    ParameterVal(3) = DK124_ConfigBuffer(BufferAddress + 3)

                    Screen.ByteValue = ParameterVal
                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_ISC() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads a combo control's value and applies row-specific transforms before assigning it. It
    ''' has no outer handler, unlike the other loaders, so a failed cast or buffer index error
    ''' reaches the caller; only the ReadValue assignments are guarded.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)

        Dim PControl As DK_ComboControl

        PControl = CType(control, DK_ComboControl)

        For Each Row As Data.DataRow In DT_ParameterControls.Rows
            If Row.Item(7) = PControl.Name Then

                Dim BufferAddress As Integer = Row.Item(1)
                Dim Parameter As Integer
                ' A BYTE parameter is read from the single byte at BufferAddress, where
                ' SaveParameterToBuffer_CC writes it. Every other type is built by bytesToInt from
                ' the bytes at BufferAddress and BufferAddress + 1.
                If Row.Item(2) = "BYTE" Then
                    Parameter = DK124_ConfigBuffer(BufferAddress)
                Else
                    Parameter = bytesToInt(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1))
                End If

                Try
                    ' When column 6 is "ComboControlTemp", values above 60000 become negative by
                    ' subtracting 65536, so a raw 65526 shows as -10.
                    If Row.Item(6) = "ComboControlTemp" And Parameter > &HEA60 Then
                        PControl.ReadValue = Parameter - &H10000
                    ElseIf (Row.Item(4) = "Target Cos pf1" Or Row.Item(4) = "Target Cos pf2") Then
                        If Parameter > 199 Then
                            Parameter = Parameter + 600
                        Else
                            Parameter = Parameter - 999
                        End If
                        PControl.ReadValue = Parameter
                    Else
                        PControl.ReadValue = Parameter
                    End If
                Catch ex As Exception
                    If False Then MessageBox.Show(Row.Item(4) + ":  " + ex.Message)
                End Try

            End If
        Next

    End Sub
    ''' <summary>
    ''' Loads a numeric up-down from the two bytes at BufferAddress through bytesToInt. The loop
    ''' does not stop at a match, so if several rows share the control name, the last one wins.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Try
            Dim PControl As DK_NumericUpDown

            PControl = CType(control, DK_NumericUpDown)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = PControl.Name Then

                    Dim BufferAddress As Integer = Row.Item(1)
                    Dim Parameter As Integer
                    Parameter = bytesToInt(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1))
                    PControl.ReadValue = Parameter

                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_409Pro/LoadParameterFromBuffer_NC() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' For a check box, a column 2 type containing "BIT" selects a single bit. GetBitValue turns
    ''' the type text into a position, and GetBitParameterValue takes that bit from the 16-bit word
    ''' built by BytesToUshort. Any other type passes the whole two-byte value.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Try
            Dim PControl As DK_CheckBox

            PControl = CType(control, DK_CheckBox)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = PControl.Name Then
                    Dim BufferAddress As Integer
                    BufferAddress = Row.Item(1)

                    ' Contains is case-sensitive, so the type text must carry "BIT" in upper case.
                    If Row.Item(2).ToString().Contains("BIT") Then
                        Dim bitPosition As Integer = GetBitValue(Row.Item(2))
                        Dim retBit As Integer = GetBitParameterValue(BytesToUshort(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1)), bitPosition)

                        PControl.ParameterValue = retBit
                    Else
                        Dim Parameter As Integer
                        Parameter = bytesToInt(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1))
                        PControl.ParameterValue = Parameter
                    End If

                End If
            Next


        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/LoadParameterFromBuffer_CK() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same bit-or-word decoding as the check box loader and assigns the result to the
    ''' DK_ComboBox's ReadValue.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Try
            Dim PControl As DK_ComboBox

            PControl = CType(control, DK_ComboBox)

            For Each Row As Data.DataRow In DT_ParameterControls.Rows
                If Row.Item(7) = PControl.Name Then

                    Dim BufferAddress As Integer = Row.Item(1)

                    Dim ParameterVal As Integer
                    ParameterVal = 0
                    If Row.Item(2).ToString().Contains("BIT") Then
                        Dim bitPosition As Integer = GetBitValue(Row.Item(2))
                        ParameterVal = GetBitParameterValue(BytesToUshort(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1)), bitPosition)
                    Else
                        ParameterVal = bytesToInt(DK124_ConfigBuffer(BufferAddress), DK124_ConfigBuffer(BufferAddress + 1))
                    End If
                    PControl.ReadValue = ParameterVal

                End If
            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430Pro/LoadParameterFromBuffer_CB()-->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


End Class
End Namespace
