' Connects the main form to a controller over Modbus-style register reads and writes, then moves
' configuration data between the device and the GUI controls. Remote_Connect picks a transport
' routine by connection type. Each routine calls FindDevice, which reads the identity registers,
' and then enables or clears the main buttons depending on the model text it returns.
' ReadFromDevice, WriteToDevice, WriteRTCtoDevice and ReadUniqIDFromDevice share one pattern: lock
' the UI, unlock where needed, set up the register window with SetMBVars, transfer, report status,
' then restore the buttons. The LoadParameterFromBuffer_* routines look up each control's row in
' DT_ParameterControls and decode its bytes from DK411_ConfigBuffer.
Imports D9001D.MBVariable
Imports D9001D.Module_DKM_411
Imports System.Globalization
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

#Region "Global Variable (D620)"

#End Region

#Region "Main Form - Device Function (D620)"

    'Find D620 Device
    Public Function FindDevice() As String
        ' The outer handler returns an empty string without updating the status label, so callers
        ' see neither a device ID nor "Device Not Found".
        Try
            Dim return_str As String = ""    'Function Return String Value

            ' Three identity registers are requested; on success MBRdRegBuf(0..2) hold the device
            ' type, hardware version and software version.
            SetMBVars(&H2971, 3, 1)
            If Glb_ReadHoldingRegister() = 1 Then
                Try
                    ' Keeps the raw identity words in DevTypInfo for code outside this method.
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)

                    ' Only &HD650 gets a fixed label; any other type prints as four uppercase hex
                    ' digits, so a register of &HD411 yields "D411", which is the text the TCP,
                    ' SCADA and serial paths search for.
                    If DevTypInfo(0) = &HD650 Then return_str = "Device ID: " & "D650" Else return_str = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    ' The hardware version is the plain number with one decimal, so a register of
                    ' 3 prints as "3.0".
                    return_str = return_str & " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", CultureInfo.InvariantCulture)

                    ' The software version is read as hex digits taken as a decimal number: &H12
                    ' becomes "12", then 12 / 10 prints "1.2"; a word containing A–F fails the
                    ' string-to-Double conversion and falls to the inner handler.
                    Dim HWV As Double = MBRdRegBuf(2).ToString("X")
                    Dim res As Double = HWV / 10

                    return_str = return_str & " - SW Ver: " & res.ToString("0.0", CultureInfo.InvariantCulture)

                Catch ex As Exception
                    ' Any decode failure replaces the partly built text with "Device Not Found".
                    return_str = "Device Not Found"
                End Try
            Else
                return_str = "Device Not Found"
            End If

            ' The label shows whatever was built, including the not-found text.
            TlStrpLbl1_DeviceID.Text = return_str

            Return return_str
        Catch ex As Exception
            If DebugMode Then
                MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return ""

        End Try
    End Function

    'Main Form Create Local TCP Connection
    Public Sub Remote_Connect()
        ' Values other than 1–4 run no connect routine, but the button check below still runs.
        Select Case ConnectionDataPack.ConnectionType
            Case 1
                Remote_TCP_Connect()
            Case 2
                Remote_SCADA_Connect()
            Case 3
                Remote_USB_Connect()
            Case 4
                Remote_Serial_Connect()
        End Select

        ' Each connect routine sets FirstTimeDataReady, and clearing it here means the read
        ' buttons are forced on only once per connect.
        If ConnectStatus = True And ConnectionDataPack.CancelMonitoring = True Then

            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

        End If
    End Sub

    'Main Form Create Remote TCP Connection
    Private Sub Remote_TCP_Connect()
        ' ConnectStatus is set elsewhere; this routine only reacts to it.
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim return_str As String = FindDevice()

            ' InStr returns a position, so any nonzero match counts as True; "Device Not Found"
            ' and an empty result both fall to the clear branch.
            If InStr(return_str, "D411") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                ' Index 1 of CnctTypImg marks a network-style link and is shared with the SCADA
                ' path.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    'Main Form Create Remote SCADA Connection
    Private Sub Remote_SCADA_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True

            ' Copies the monitoring-cancel choice from the connection settings so later SCADA
            ' polling can read it.
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim return_str As String = FindDevice()
            If InStr(return_str, "D411") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    'Main Form Create Remote USB Connection
    Private Sub Remote_USB_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True

            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            Dim return_str As String = FindDevice()
            ' The USB path expects the D650 label that FindDevice produces for &HD650, unlike the
            ' other transports.
            If InStr(return_str, "D650") Then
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
        ' Runs on every path, so the menu item ends enabled even after ClrMainFrmBtn or the
        ' success branch disabled it.
        BtMdTlStrpMnItm.Enabled = True
    End Sub

    'Main Form Create Local Serial Connection
    Private Sub Remote_Serial_Connect()
        ' Unlike the other transports, these flags are reset before the connection check, so they
        ' change even when not connected.
        RequestPending = False
        FirstTimeDataReady = True

        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If ConnectStatus = True Then
            Dim return_str As String = FindDevice()
            If InStr(return_str, "D411") Then
                SetMainFrmBtn()
                ' The serial link uses image 0 and leaves BtMdTlStrpMnItm as it was on success.
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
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
    ''' Enables reading on any detected device, but writing and the RTC set button only when
    ''' DeviceIsWriteable is True.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True

        ' When the device is not writeable, the write buttons are left in whatever state they were
        ' already in.
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
            FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to its disconnected state: transfer buttons off, simulation off and all
    ''' three status LEDs set to the first image.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        BtMdTlStrpMnItm.Enabled = False
        SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)
    End Sub

    ''' <summary>
    ''' Checking Enabled first makes a repeated call harmless when polling has already stopped.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

    ' Writes 3282 to the single register at 0x4000 to unlock configuration access; 1 when the write
    ' reports 1, else 0.
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Try
            ' Any exception during the write also yields 0, so callers only need to test for 1.
            Dim RdValue As Byte
            RdValue = 0
            MBRegisterDataVar = 3282
            SetMBVars(&H4000, 1I, 1I)
            RdValue = Glb_WriteSingleRegister()
            ' The 100 ms pause after the unlock write spaces it from the caller's next register
            ' request.
            System.Threading.Thread.Sleep(100)
            If RdValue = 1I Then Return 1I Else Return 0I
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads the full configuration block and pushes it into the GUI; nothing is read or reported
    ''' when the unlock fails.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim rtn As Integer
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        rtn = UnLockDevCnfgRdPassWord()
        If rtn = 1 Then
            ' Zeroing the read buffer first means a partial read cannot leave values from an
            ' earlier transfer behind.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            ' The same window values are given to the progress bar so its range matches the
            ' transfer.
            SetMBVars(0, 64, 34)
            SetPrgrssBrVal(True, 64, 34, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False
            rtn = Glb_ReadHoldingRegister()
            If rtn = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                ' The registers must be unpacked to bytes before the GUI update, because the
                ' controls are loaded from the byte buffer.
                ConvertParametersToByte()

                UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)

                ' ParameterRead is only set here and never cleared in this method, so after one
                ' good read a later failed read still makes all buttons available.
                ParameterRead = True

            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
        End If
        Main_TabLeft.Enabled = True

        If ParameterRead Then Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible) Else Set_ReadWriteButtons(ReadWriteButtonsState.ReadAvaible)
    End Sub

    ''' <summary>
    ''' Sends the GUI values to the device with no unlock step, in a fixed order: GUI to parameters,
    ''' parameters to registers, checksums zeroed, then the write.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim rtn As Integer

        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        ' Clears each block's checksum word in the outgoing register buffer before it is sent.
        resetCheckSumValues(blockIndices, MBWrRegBuf)
        SetMBVars(0, 64, 34)
        SetPrgrssBrVal(True, 64, 34, 1, 0)
        TlStrp_ReadState.Text = "Write Started"
        ReadSequenceSuccesfullyDone = False
        rtn = Glb_WriteMultiRegister()
        ' The buttons are made fully available whether the write succeeded or failed.
        If rtn = 1 Then
            TlStrp_ReadState.Text = "Write Successfull"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        Else
            TlStrp_ReadState.Text = "Write Fail"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        End If
        Main_TabLeft.Enabled = True

        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Each index marks a block start, and the word right after it is zeroed; indices {10, 63} on a
    ''' 64-word buffer zero word 11, and 64 is skipped by the bounds check.
    ''' </summary>
    Private Sub resetCheckSumValues(ByVal indices() As Integer, ByRef data() As UShort)
        ' Reset the checksum of each block by setting it to zero
        For Each i As Integer In indices
            If i + 1 >= 0 AndAlso i + 1 < data.Length Then
                data(i + 1) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the clock registers; the tab and buttons are restored after the Try block, so an
    ''' exception still leaves the UI usable.
    ''' </summary>
    Private Sub WriteRTCtoDevice()
        Dim rtn As Integer
        Try
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            rtn = UnLockDevCnfgRdPassWord()
            ' Packs the clock bytes into registers even when the unlock failed; the write itself
            ' only happens on a successful unlock.
            ConvBytesToInt(SetRTCtoDevice())
            If rtn = 1 Then
                ' Seven registers starting at &H2000 hold the clock value.
                SetMBVars(&H2000, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False
                rtn = Glb_WriteMultiRegister()
                If rtn = 1 Then
                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If
        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_411/WriteRTCtoDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Reads the unique ID registers into the second parameter set; both the normal and the
    ''' exception path re-enable the tab and buttons.
    ''' </summary>
    Private Sub ReadUniqIDFromDevice()
        Dim rtn As Integer
        Try
            Main_TabLeft.Enabled = False

            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

            rtn = UnLockDevCnfgRdPassWord()
            If rtn = 1 Then
                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                ' Thirty registers from &H5BB3 are requested, and the progress bar gets the same
                ' range.
                SetMBVars(&H5BB3, 30, 1)
                SetPrgrssBrVal(True, 30, 1, 1, 0)
                TlStrp_ReadState.Text = "Reading Unique ID"
                ReadSequenceSuccesfullyDone = False
                rtn = Glb_ReadHoldingRegister()
                If rtn = 1 Then
                    TlStrp_ReadState.Text = "Read Successfull"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ' Uses the _2 conversion and update pair, which keeps this data apart from the
                    ' main configuration path.
                    ConvertParametersToByte_2()
                    UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)
                Else
                    TlStrp_ReadState.Text = "Read Fail"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If

            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Catch ex As Exception
            If DebugMode Then
                MessageBox.Show("frmGlobalMain_411/ReadUniqIDFromDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        End Try
    End Sub

    ''' <summary>
    ''' Translates the current transformer multiplier and ratio between device values and displayed
    ''' values; the ratio step depends on the multiplier, so the multiplier must be processed first.
    ''' </summary>
    Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Integer, ByVal op As ParameterReadWriteOperation) As Integer
        Dim realVal As Integer = val
        Select Case op
            Case ParameterReadWriteOperation.Read
                If TypeOf ctrl Is DK_ComboControl3 Then
                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                        Dim s = DirectCast(ctrl, DK_ComboControl3)
                        ' Device code 0 shows as a multiplier of 5 and code 1 as 1; any other code
                        ' passes through unchanged.
                        If val = 0 Then
                            realVal = 5
                        End If
                        If val = 1 Then
                            realVal = 1
                        End If
                        ' Stores the raw code for the ratio control and for the Write pass, and
                        ' the shown value separately.
                        CurrentTrfRatioMul = val
                        CurrenTrfRaioMulLast = realVal
                    ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                        Dim st = DirectCast(ctrl, DK_ComboControl3)
                        ' A stored code of 0 (or 5) means steps of 5; a raw ratio of 20 is shown
                        ' as 100.
                        If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then
                            ' The control's read value is saved and restored around UpdateAll so
                            ' that changing the step does not alter it.
                            Dim originalReadValue As Integer = st.ReadValue
                            st.IncrementValue = 5
                            st.TrcBarTick = 5
                            st.UpdateAll()
                            st.ReadValue = originalReadValue
                            realVal = val * 5
                        ElseIf CurrentTrfRatioMul = 1 Then
                            Dim originalReadValue As Integer = st.ReadValue
                            st.IncrementValue = 1
                            st.TrcBarTick = 1
                            st.UpdateAll()
                            st.ReadValue = originalReadValue
                        End If
                    End If
                End If
            ' The Write branch does not check the control type; it goes by name only.
            Case ParameterReadWriteOperation.Write
                If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                    ' Reverses the read mapping: a shown 5 (or 0) is sent as 0, and 1 is sent as
                    ' 1.
                    If val = 5 Or val = 0 Then realVal = 0
                    If val = 1 Then realVal = 1
                Else
                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                        ' Uses the multiplier code left by the last Read pass, since nothing here
                        ' updates it on write.
                        If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then
                            ' The division yields a Double that is rounded on assignment, so 100
                            ' is sent as 20 and 102 as 20 (20.4 rounded).
                            realVal = val / 5
                        End If
                        If CurrentTrfRatioMul = 1 Then
                            realVal = val
                        End If

                    End If

                End If
        End Select

        Return realVal
    End Function

#End Region

#Region "GUI Control Setting-Reading"

    ''' <summary>
    ''' Loads a digital input controller: its 16-bit setting word, then its user text or function
    ''' text.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        Dim ctrl_IC As DK_InputControllerD650 = DirectCast(control, DK_InputControllerD650)
        Dim returnValue As Integer

        For Each row As DataRow In DT_ParameterControls.Rows
            ' Column 7 holds the control name and column 1 its byte address; every matching row is
            ' applied in table order.
            If row(7) = control.Name Then
                ' The second comma-separated part of column 0 names the parameter that holds this
                ' input's user string.
                Dim splitted() As String = row(0).ToString.Split(Char.Parse(","))

                Dim Addr As Integer = CInt(row(1))
                Dim userStrAddr As Integer = GetParameterAddress(splitted(1))
                Dim input1 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(Addr))
                ' The byte at Addr is the low half and Addr+1 the high half, so bytes 0x34 and
                ' 0x12 give 0x1234.
                Dim input2 As UInt16 = (CType(Convert.ToUInt16(DK411_ConfigBuffer(Addr + 1)), UInt16) << 8)

                ctrl_IC.ReadParamterConfigValue = CUShort(input1 Or input2)

                ' SetInputNo is 1-based, so an input number of 0 gives -1 and skips the text
                ' loading.
                returnValue = CInt(ctrl_IC.SetInputNo) - 1

                If returnValue > -1 Then
                    ' The array bound of 20 gives 21 characters, read one per buffer byte.
                    Dim tempStr(20) As Char

                    ' Function 0 takes its label from the user string bytes; any other function
                    ' uses its built-in text.
                    If ctrl_IC.getInputFunction = 0 Then
                        For i As Integer = 0 To 20
                            tempStr(i) = ChrW(DK411_ConfigBuffer(userStrAddr + i))
                        Next
                        ctrl_IC.GetUserString = tempStr
                    Else
                        ctrl_IC.GetUserString = CType(ctrl_IC.getInputFunctionText, Char())
                    End If

                    GetInputTextFromControl(ctrl_IC)
                    ' Appends to the shared list on every call, so the list keeps growing until it
                    ' is cleared elsewhere.
                    listOfDigitalInputFunctions.Add(ctrl_IC.getSelectedInputFunctionText)
                End If
            End If

        Next
    End Sub

    Private Sub LoadParameterFromBuffer_ICDK45MKII(ByVal control As Control)
        Dim ctrl_IC As DK_InputControllerDK45MKII = DirectCast(control, DK_InputControllerDK45MKII)
        Dim returnValue As Integer

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim splitted() As String = row(0).ToString.Split(Char.Parse(","))

                Dim Addr As Integer = CInt(row(1))
                Dim userStrAddr As Integer = GetParameterAddress(splitted(1))
                Dim input1 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(Addr))
                Dim input2 As UInt16 = (CType(Convert.ToUInt16(DK411_ConfigBuffer(Addr + 1)), UInt16) << 8)

                ctrl_IC.ReadParamterConfigValue = CUShort(input1 Or input2)

                ' The index of the selected user string picks the text slot, and -1 means no user
                ' string.
                returnValue = ctrl_IC.IsInputStringSelected

                If returnValue > -1 Then
                    ' Each slot is 22 bytes long, so index 2 starts 44 bytes past the base
                    ' address.
                    userStrAddr += (returnValue * 22)
                    Dim tempStr(21) As Char

                    For i As Integer = 0 To 21
                        tempStr(i) = ChrW(DK411_ConfigBuffer(userStrAddr + i))
                    Next
                    ctrl_IC.GetUserString = tempStr
                End If
            End If

        Next
    End Sub

    Private Sub LoadParameterFromBuffer_SenderD650(ByVal control As Control)
        Dim ctrl_Sender As DK_SenderD650 = DirectCast(control, DK_SenderD650)

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim Addr As Integer = CInt(row(1))
                Dim name1 As String = control.Name
                ' Each sender control has its own init routine, numbered from 0, and its own page
                ' routine, numbered from 1.
                Select Case name1
                    Case "BS_Cntrl_Sender01"
                        InitSetCnfgSnd0Prm(Addr)
                        SetPageSnd1Config(CType(control, DK_SenderD650))
                    Case "BS_Cntrl_Sender02"
                        InitSetCnfgSnd1Prm(Addr)
                        SetPageSnd2Config(CType(control, DK_SenderD650))
                    Case "BS_Cntrl_Sender03"
                        InitSetCnfgSnd2Prm(Addr)
                        SetPageSnd3Config(CType(control, DK_SenderD650))
                    Case "BS_Cntrl_Sender04"
                        InitSetCnfgSnd3Prm(Addr)
                        SetPageSnd4Config(CType(control, DK_SenderD650))
                End Select
            End If
        Next
    End Sub

    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Dim ctrl_UserSequenceSelector As DK_ScreenSelection = DirectCast(control, DK_ScreenSelection)

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = control.Name Then
                Dim Addr As Integer = CInt(row(1))
                ' Holds 48 values; the loop copies bytes Addr+1 through Addr+48, skipping the byte
                ' at Addr.
                Dim params(47) As Integer
                Dim cnt As Integer = 0

                For j As Integer = Addr + 1 To Addr + 1 + 47
                    params(cnt) = DK411_ConfigBuffer(j)
                    cnt += 1
                Next

                ctrl_UserSequenceSelector.ReadParameterValue2 = params
            End If
        Next
    End Sub

    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Dim ctrl_IPSelectControl As DK_IPSelectControl = DirectCast(control, DK_IPSelectControl)
        For Each row As DataRow In DT_ParameterControls.Rows
            Dim Addr As Integer
            If row(7) = control.Name Then
                ' Each IP control takes four bytes from its table address, except the read-only
                ' network IP.
                If row(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    Addr = row(1)
                    Dim tmp(3) As Byte
                    tmp(0) = DK411_ConfigBuffer(Addr)
                    tmp(1) = DK411_ConfigBuffer(Addr + 1)
                    tmp(2) = DK411_ConfigBuffer(Addr + 2)
                    tmp(3) = DK411_ConfigBuffer(Addr + 3)

                    ctrl_IPSelectControl.ByteValue = tmp
                Else
                    Dim tmp1(3) As Byte
                    ' The read-only network IP always comes from buffer bytes 54–57, whatever
                    ' address its row gives.
                    tmp1(0) = DK411_ConfigBuffer(54)
                    tmp1(1) = DK411_ConfigBuffer(55)
                    tmp1(2) = DK411_ConfigBuffer(56)
                    tmp1(3) = DK411_ConfigBuffer(57)

                    ctrl_IPSelectControl.ByteValue = tmp1
                End If
            End If
        Next
    End Sub

    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)
        Dim ctrl_ComboControl As DK_ComboControl3 = DirectCast(control, DK_ComboControl3)

        Dim Addr As Integer
        Dim recData As Integer

        For Each row As DataRow In DT_ParameterControls.Rows
            If row(7) = ctrl_ComboControl.Name Then
                Addr = row(1)
                ' Combines the two bytes at Addr and Addr+1 through bytesToInt; if several rows
                ' match, the last one decides the final value.
                recData = bytesToInt(DK411_ConfigBuffer(Addr), DK411_ConfigBuffer(Addr + 1))
                ctrl_ComboControl.ReadValue = recData
            End If
        Next
    End Sub

    Private Sub LoadParameterFromBuffer_CC3(ByVal control As Control)
        Try
            Dim ctrl_ComboControl As DK_ComboControl3 = DirectCast(control, DK_ComboControl3)

            For Each row As DataRow In DT_ParameterControls.Rows
                If row(7) = ctrl_ComboControl.Name Then
                    Dim addr As Integer = CInt(row(1))
                    Dim recevedData As Integer = bytesToInt(DK411_ConfigBuffer(addr), DK411_ConfigBuffer(addr + 1))

                    ' Column 3 marks signed parameters, and column 11 must be "50" or "500" for a
                    ' value to be loaded.
                    If row(3) = "SIGNED" Then
                        ' Signed rows with any other column 11 value leave the control's current
                        ' value untouched.
                        If row(11) = "50" Or row(11) = "500" Then
                            If recevedData > 32767 Then
                                ' Values above 32767 are shown as 65535 minus the raw value, so
                                ' 65530 is shown as 5.
                                ctrl_ComboControl.ReadValue = 65535 - recevedData
                            Else
                                ctrl_ComboControl.ReadValue = recevedData
                            End If
                        End If
                    Else
                        If row(0) = "aMAXPWRCFGrct" Then
                            ' This one parameter is scaled by RqstEvntScd before it is shown.
                            ctrl_ComboControl.ReadValue = recevedData * RqstEvntScd
                        Else
                            ctrl_ComboControl.ReadValue = recevedData
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class
End Namespace
