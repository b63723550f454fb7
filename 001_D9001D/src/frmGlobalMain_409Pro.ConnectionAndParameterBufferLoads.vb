' Coordinates connection handling, device read and write, and the transfer of parameter values
' between the shared byte buffer DK124_ConfigBuffer and the custom controls on the main form. The
' three Remote_*_Connect handlers check ConnectStatus and whether FindDevice names a D409 device,
' then enable or clear the main buttons through SetMainFrmBtn and ClrMainFrmBtn. ReadFromDevice
' and WriteToDevice unlock the device and move registers to or from the buffer, with
' ConvertParametersToByte and ConvertParametersToInt bridging registers and bytes. Every Load and
' Save routine finds the DT_ParameterControls rows whose column 7 equals the control's name and
' uses column 1 as the buffer offset, so both directions must keep the same byte layout for a
' value to survive a write-then-read round trip.
Option Explicit On
Option Infer Off


Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

#Region "Vars"

#End Region

#Region "Connections"
    ''' <summary>
    ''' Handles a SCADA connection. On connect it clears the pending-request flag, marks the next
    ''' data as first data and copies the cancel flag from ConnectionDataPack. It then enables the
    ''' main buttons and shows connection image 1 only if the device string contains "D409". Any
    ''' other device, or no connection, clears the buttons and the image.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim DevTmp As String

            DevTmp = FindDevice()

            ' InStr returns the 1-based position of the match, or 0 when the text is absent, and a
            ' nonzero position converts to True, so any device string containing "D409" takes this
            ' branch.
            If InStr(DevTmp, "D409") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(CnctTypImg(1), System.Drawing.Image)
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
    ''' Same flow as Remote_SCADA_Connect, but it shows connection image 2.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim DevTmp As String

            DevTmp = FindDevice()

            If InStr(DevTmp, "D409") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(CnctTypImg(2), System.Drawing.Image)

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
    ''' Serial variant, showing connection image 0. Unlike the SCADA and USB handlers, it resets
    ''' RequestPending and FirstTimeDataReady and copies the cancel flag even when ConnectStatus is
    ''' False.
    ''' </summary>
    Private Sub Remote_Serial_Connect()

        RequestPending = False
        FirstTimeDataReady = True

        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If ConnectStatus = True Then

            Dim DevTmp As String

            DevTmp = FindDevice()

            If InStr(DevTmp, "D409") Then
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CType(CnctTypImg(0), System.Drawing.Image)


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
    ''' Enables reading and the event-log button. The write button is enabled only for a writeable
    ''' device, and it is never disabled here, so it relies on ClrMainFrmBtn having cleared it
    ''' beforehand.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True 'Add EventViewer

        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Disables read, write and the menu item, clears SimButEnb, and sets all three status labels
    ''' to the first entry of PrgStsLedImg.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SimButEnb = False


        TlStrpLbl2_ConSts.BackgroundImage = CType(PrgStsLedImg(0), Image)
        TlStrpLbl4_ConSts.BackgroundImage = CType(PrgStsLedImg(0), Image)
        TlStrpLbl6_ConSts.BackgroundImage = CType(PrgStsLedImg(0), Image)

    End Sub

#End Region

    ''' <summary>
    ''' Stops the timer only when it is running; calling it again while the timer is stopped does
    ''' nothing.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Locks the tab area and the read/write buttons for the whole sequence and unlocks them at the
    ''' end whatever the outcome, including when the password unlock does not return 1.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim ErrFlag As Integer
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        ErrFlag = Me.UnLockDevCnfgRdPassWord

        If ErrFlag = 1 Then
            ' The receive buffer is cleared first, so a partial read cannot leave values from an
            ' earlier read for ConvertParametersToByte to pick up.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(0, 64, 30)

            SetPrgrssBrVal(True, 64, 30, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False
            ' A return value of 1 means success. Any other value goes to the "Read Fail" branch
            ' and leaves ParameterRead unchanged.
            ErrFlag = Glb_ReadHoldingRegister()

            If ErrFlag = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"
                ' The form can be disposed while the blocking read runs, so the progress bar is
                ' touched only if the form still exists.
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If

                ' Converts the read registers into DK124_ConfigBuffer. This must happen before
                ' UpdateParametersGUIObjects, because the Load routines below read their values
                ' from that buffer.
                ConvertParametersToByte()

                If Main_TabLeft.SelectedIndex <> 0 Then '0 for DIO Tab. there no need to update
                    Me.UpdateIOList()
                    Me.UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)

                End If

                Me.ParameterRead = True


            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If

            End If
        End If

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub


    ''' <summary>
    ''' Unlike ReadFromDevice, it pulls GUI values into the buffer and converts them to registers
    ''' before it checks the unlock result. The buffer is therefore updated even when unlocking
    ''' fails and nothing is written.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim ErrFlag As Integer
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        ErrFlag = Me.UnLockDevCnfgRdPassWord
        Me.UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        Me.ConvertParametersToInt()

        If ErrFlag = 1 Then
            SetMBVars(0, 64, 30)

            SetPrgrssBrVal(True, 64, 30, 1, 0)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False
            ' A result of 1 means the registers were written; any other value reports "Write
            ' Fail". The controls are re-enabled in either case.
            ErrFlag = Glb_WriteMultiRegister()

            If ErrFlag = 1 Then
                TlStrp_ReadState.Text = "Write Successfull"
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If

            Else
                TlStrp_ReadState.Text = "Write Fail"
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If

            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

#Region "Load Buffer Data to GUI"

    ''' <summary>
    ''' Loads the 16-bit configuration word for an input control and, if the control reports a
    ''' selected string, its 22-character label. The label slot comes from the parameter address
    ''' named after the comma in column 0, plus StringNo times 22.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As System.Windows.Forms.Control)
        Try
            Dim ib As DK_MultiControls.DK_InputController411 = DirectCast(control, DK_MultiControls.DK_InputController411)

            For Each r As DataRow In DT_ParameterControls.Rows
                If r(7) = control.Name Then
                    Dim SplitName As String() = r(0).ToString.Split(New Char() {","c})
                    Dim BufferNo As Integer = CInt(r(1)) ' Buffer Address
                    Dim StringNo As Integer
                    Dim ParamterAddress As Integer = GetParameterAddress(SplitName(1)) 'Get Start Address
                    Dim LowByte As UInt16 = Convert.ToUInt16(DK124_ConfigBuffer(BufferNo))
                    ' Little-endian: the low byte is at BufferNo and the high byte at BufferNo+1.
                    ' For example, bytes &H34 then &H12 give &H1234. SaveParameterToBuffer_IC
                    ' splits the word the same way.
                    Dim HighByte As UInt16 = CType(Convert.ToUInt16(DK124_ConfigBuffer(BufferNo + 1)) << 8, UInt16)
                    Dim ConfigValue As UInt16
                    ConfigValue = CType(LowByte Or HighByte, UInt16)
                    ib.ReadParamterConfigValue = ConfigValue
                    StringNo = ib.IsInputStringSelected

                    If StringNo > -1 Then
                        ' For example, StringNo 2 with a start address of 500 reads bytes 544 to
                        ' 565.
                        ParamterAddress += (StringNo * 22)
                        Dim tempChar(21) As Char
                        For Index As Integer = 0 To 21
                            tempChar(Index) = Strings.ChrW(CInt(DK124_ConfigBuffer(ParamterAddress + Index)))
                        Next

                        ib.GetUserString = tempChar

                    End If


                End If

            Next
        Catch ex As Exception
            ' Errors are shown only when EXCEPTION_MSG_PERMISSION is True. Otherwise the remaining rows for this
            ' control are silently skipped.
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_409Pro/LoadParameterFromBuffer_IC()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


        End Try

    End Sub

    ''' <summary>
    ''' Copies 48 buffer entries into the screen-selection control. They start one byte after the
    ''' row's address, at BufferNo+1 through BufferNo+48, matching what SaveParameterToBuffer_USS
    ''' writes.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As System.Windows.Forms.Control)

        Dim USS As DK_MultiControls.DK_ScreenSelection
        USS = DirectCast(control, DK_MultiControls.DK_ScreenSelection)

        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then

                Dim BufferNo As Integer = CInt(r(1)) 'Buffer Address
                Dim ParameterValue(47) As Integer
                Dim i As Integer = 0

                'Read 48 data from buffer address and store in parameter value
                For ii As Integer = BufferNo + 1 To BufferNo + 1 + 47
                    ParameterValue(i) = DK124_ConfigBuffer(ii)
                    i += 1
                Next

                USS.ReadParameterValue2 = ParameterValue


            End If

        Next
    End Sub

    ''' <summary>
    ''' Same layout as LoadParameterFromBuffer_USS, for the DK_ScreenSelection_124 control type.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS_124(ByVal control As System.Windows.Forms.Control)

        Dim USS As DK_MultiControls.DK_ScreenSelection_124
        USS = DirectCast(control, DK_MultiControls.DK_ScreenSelection_124)

        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then

                Dim BufferNo As Integer = CInt(r(1)) 'Buffer Address
                Dim ParameterValue(47) As Integer
                Dim i As Integer = 0

                'Read 48 data from buffer address and store in parameter value
                For ii As Integer = BufferNo + 1 To BufferNo + 1 + 47
                    ParameterValue(i) = DK124_ConfigBuffer(ii)
                    i += 1
                Next

                USS.ReadParameterValue2 = ParameterValue


            End If

        Next
    End Sub


    ''' <summary>
    ''' Copies four consecutive buffer bytes, starting at the row's address, into the IP-select
    ''' control in buffer order.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ISC(ByVal control As System.Windows.Forms.Control)
        Dim isc As DK_MultiControls.DK_IPSelectControl = DirectCast(control, DK_MultiControls.DK_IPSelectControl)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))
                Dim ByteValue(3) As Byte
                ByteValue(0) = DK124_ConfigBuffer(BufferNo)
                ByteValue(1) = DK124_ConfigBuffer(BufferNo + 1)
                ByteValue(2) = DK124_ConfigBuffer(BufferNo + 2)
                ByteValue(3) = DK124_ConfigBuffer(BufferNo + 3)
                isc.ByteValue = ByteValue
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads either one byte (type "BYTE" in column 2) or a two-byte value, then maps it according
    ''' to the parameter. Errors raised while setting the control are always shown with the
    ''' parameter name, whether or not EXCEPTION_MSG_PERMISSION is set.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CC(ByVal control As System.Windows.Forms.Control)
        Dim ValueInt As Integer
        Dim cc As DK_MultiControls.DK_ComboControl = DirectCast(control, DK_MultiControls.DK_ComboControl)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = cc.Name Then
                Dim BufferNo As Integer = CInt(r(1))

                If r(2) = "BYTE" Then
                    ValueInt = DK124_ConfigBuffer(BufferNo) 'the range of byte will be 255. so the single byte at BufferNo, where SaveParameterToBuffer_CC writes it

                Else
                    ValueInt = bytesToInt(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))
                End If

                Try

                    ' Temperature values above 60000 are treated as negative 16-bit values. For
                    ' example, 65531 minus 65536 gives -5. Values from 32768 up to 60000 stay
                    ' positive.
                    If r(6) = "ComboControlTemp" And ValueInt > 60000 Then
                        cc.ReadValue = ValueInt - 65536

                    ElseIf r(4) = "Target Cos pf1" Or r(4) = "Target Cos pf2" Then

                        Dim ReadInt As Boolean

                        ' Stored values above 199 become positive display values and the rest
                        ' become negative. For example, 200 plus 600 gives 800, 400 gives 1000,
                        ' and 199 minus 999 gives -800. SaveParameterToBuffer_CC reverses both
                        ' mappings.
                        ReadInt = CBool(ValueInt > 199)

                        If ReadInt = True Then
                            ValueInt += 600
                        Else
                            ValueInt -= 999
                        End If

                        cc.ReadValue = ValueInt

                    Else
                        cc.ReadValue = ValueInt
                    End If


                Catch ex As Exception
                    MessageBox.Show(r(4) + ":  " + ex.Message)

                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads a two-byte value for each matching row. Because the Try wraps the whole loop, an
    ''' exception on one row ends processing for that control.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(ByVal control As System.Windows.Forms.Control)
        Dim NC As DK_MultiControls.DK_NumericUpDown

        Try
            NC = DirectCast(control, DK_MultiControls.DK_NumericUpDown)

            For Each r As DataRow In DT_ParameterControls.Rows

                If r(7) = NC.Name Then
                    Dim BufferNo As Integer = CInt(r(1))
                    Dim ValueInt As Integer
                    ValueInt = bytesToInt(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))

                    NC.ReadValue = ValueInt

                End If
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_409Pro/LoadParameterFromBuffer_NC() -->" + vbNewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Types in column 2 containing "BIT" hold one flag inside a 16-bit word. The bit number comes
    ''' from the type string, and only that bit's value is passed to the checkbox. Other types pass
    ''' the whole two-byte value.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(ByVal control As System.Windows.Forms.Control)
        Dim CK As DK_MultiControls.DK_CheckBox
        CK = DirectCast(control, DK_MultiControls.DK_CheckBox)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))

                If r(2).ToString.Contains("BIT") = True Then 'contains means search string... 
                    Dim BitValue As Integer
                    BitValue = GetBitValue(CStr(r(2)))
                    Dim ValueUShort As UShort
                    Dim ValueInt As Integer
                    ValueUShort = BytesToUshort(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))
                    ValueInt = GetBitParameterValue(ValueUShort, BitValue)
                    CK.ParameterValue = ValueInt
                Else
                    Dim ValueInt As Integer
                    ValueInt = bytesToInt(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))
                    CK.ParameterValue = ValueInt
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same BIT-or-word decoding as LoadParameterFromBuffer_CK. Only the assignment to the
    ''' control is guarded, so an out-of-range buffer offset still raises to the caller.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(ByVal control As System.Windows.Forms.Control)
        Dim cb As DK_MultiControls.DK_ComboBox
        cb = DirectCast(control, DK_MultiControls.DK_ComboBox)

        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))
                Dim ValueInt As Integer = 0

                If r(2).ToString.Contains("BIT") = True Then 'contains means search string... 
                    Dim BitValue As Integer = GetBitValue(CStr(r(2)))
                    Dim ValueUShort As UShort
                    ValueUShort = BytesToUshort(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))
                    ValueInt = GetBitParameterValue(ValueUShort, BitValue)

                Else
                    ValueInt = bytesToInt(DK124_ConfigBuffer(BufferNo), DK124_ConfigBuffer(BufferNo + 1))
                End If

                Try
                    cb.ReadValue = ValueInt
                Catch ex As Exception
                    If EXCEPTION_MSG_PERMISSION = True Then
                        MessageBox.Show("frmGlobalMain_409Pro/LoadParameterFromBuffer_CB()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Only types in column 2 containing "_BX_CHAR" are loaded. Column 9 gives the character count
    ''' read from the buffer, and controls with any other type are left unchanged.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As System.Windows.Forms.Control)
        Dim MK As DK_MultiControls.DK_MaskedBoxControl
        MK = DirectCast(control, DK_MultiControls.DK_MaskedBoxControl)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))
                Dim ByteValue(CInt(r(9)) - 1) As Byte
                If r(2).ToString.Contains("_BX_CHAR") = True Then
                    Dim ValueStr As String = ""
                    ValueStr = GetCharArrayFromBuffer(DK124_ConfigBuffer, BufferNo, CInt(r(9)))
                    MK.ReadValue = ValueStr

                End If


            End If
        Next

    End Sub

#End Region

#Region "Save Parameter From GUI to Buffer"


    ''' <summary>
    ''' The inverse of LoadParameterFromBuffer_IC. It writes the configuration word little-endian at
    ''' BufferNo and BufferNo+1, then writes the selected label into its 22-byte slot at the
    ''' parameter address plus StringNo times 22.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As System.Windows.Forms.Control)
        Dim ib As DK_MultiControls.DK_InputController411 = DirectCast(control, DK_MultiControls.DK_InputController411)

        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim SplitName As String() = r(0).ToString.Split(New Char() {","c})
                Dim BufferNo As Integer = CInt(r(1))
                Dim BufferAddress As Integer
                BufferAddress = GetParameterAddress(SplitName(1))
                Dim StringNo As Integer
                Dim ParamConfigValue As UInt16 = ib.ReadParamterConfigValue
                Dim LowByte As Byte = CType((ParamConfigValue And &HFF), Byte)
                Dim HighByte As Byte = CType(ParamConfigValue >> 8 And &HFF, Byte)
                DK124_ConfigBuffer(BufferNo) = LowByte
                DK124_ConfigBuffer(BufferNo + 1) = HighByte

                StringNo = ib.IsInputStringSelected

                If StringNo > -1 Then

                    BufferAddress += (StringNo * 22)

                    Dim UserString As Char() = ib.GetUserString

                    ' The label is written with the length returned by the control. A label
                    ' shorter than 22 characters leaves the remaining bytes of the slot as they
                    ' were.
                    Dim UserBytes(UserString.Length - 1) As Byte
                    For ISC As Integer = 0 To UserString.Length - 1
                        ' The character code must fit in a byte. A code above 255 makes the
                        ' conversion throw an OverflowException before any label byte is
                        ' written, so the slot keeps its old contents; nothing here catches it.
                        UserBytes(ISC) = CType(AscW(UserString(ISC)), Byte)
                    Next
                    For ISC As Integer = 0 To UserBytes.Length - 1
                        DK124_ConfigBuffer(BufferAddress + ISC) = UserBytes(ISC)
                    Next

                End If


            End If
        Next

    End Sub


    ''' <summary>
    ''' Writes the control's first 48 integers to BufferNo+1 through BufferNo+48. Each value is
    ''' converted to Byte, so a value outside 0 to 255 throws an OverflowException partway through,
    ''' leaving earlier bytes already written.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(ByVal control As System.Windows.Forms.Control)
        Dim USS As DK_MultiControls.DK_ScreenSelection
        USS = DirectCast(control, DK_MultiControls.DK_ScreenSelection)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))

                Dim Data() As Integer = USS.ReadParameterValue2
                Dim i As Integer = 0

                For i = 0 To 47

                    DK124_ConfigBuffer(BufferNo + 1 + i) = CType(Data(i), Byte)
                Next


            End If
        Next
    End Sub

    ''' <summary>
    ''' Same layout as SaveParameterToBuffer_USS, for the DK_ScreenSelection_124 control type.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS_124(ByVal control As System.Windows.Forms.Control)
        Dim USS As DK_MultiControls.DK_ScreenSelection_124
        USS = DirectCast(control, DK_MultiControls.DK_ScreenSelection_124)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))

                Dim Data() As Integer = USS.ReadParameterValue2
                Dim i As Integer = 0

                For i = 0 To 47

                    DK124_ConfigBuffer(BufferNo + 1 + i) = CType(Data(i), Byte)
                Next


            End If
        Next
    End Sub


    ''' <summary>
    ''' Always writes two bytes at BufferNo and BufferNo+1, even for rows that
    ''' LoadParameterFromBuffer_CC reads as a single "BYTE".
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As System.Windows.Forms.Control)
        Dim cc As DK_MultiControls.DK_ComboControl
        cc = DirectCast(control, DK_MultiControls.DK_ComboControl)

        For Each r As DataRow In DT_ParameterControls.Rows

            If r(7) = cc.Name Then
                Dim ByteValue(1) As Byte
                Dim BufferNo As Integer = CInt(r(1))

                ' Reverses the read mapping: 800 gives 200 and -800 gives 199. A value between
                ' -799 and 799 matches neither branch, so ByteValue keeps its initial zeros and 0
                ' is stored.
                If r(4) = "Target Cos pf1" Or r(4) = "Target Cos pf2" Then

                    If cc.ReadValue >= 800 Then
                        ByteValue = IntToByte(cc.ReadValue - 600)

                    ElseIf cc.ReadValue <= -800 Then
                        ByteValue = IntToByte(cc.ReadValue + 999)

                    End If

                Else
                    ByteValue = IntToByte(cc.ReadValue)

                End If

                DK124_ConfigBuffer(BufferNo) = ByteValue(0)
                DK124_ConfigBuffer(BufferNo + 1) = ByteValue(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the four bytes from the IP-select control back to the row's address in the same order
    ''' that LoadParameterFromBuffer_ISC reads them.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(ByVal control As System.Windows.Forms.Control)
        Dim isc As DK_MultiControls.DK_IPSelectControl
        isc = DirectCast(control, DK_MultiControls.DK_IPSelectControl)
        For Each r As DataRow In DT_ParameterControls.Rows
            If r(7) = control.Name Then
                Dim BufferNo As Integer = CInt(r(1))
                Dim ByteValue() As Byte
                ByteValue = isc.ByteValue
                DK124_ConfigBuffer(BufferNo) = ByteValue(0)
                DK124_ConfigBuffer(BufferNo + 1) = ByteValue(1)
                DK124_ConfigBuffer(BufferNo + 2) = ByteValue(2)
                DK124_ConfigBuffer(BufferNo + 3) = ByteValue(3)

            End If
        Next

    End Sub



#End Region




End Class

End Namespace
