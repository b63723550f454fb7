' Builds the form's parameter controls from rows of a parameter table and handles talking to the
' device over Modbus-style register reads and writes. Each Create_*_FirstTime function turns one
' DataRow into a configured control, using column 7 as the control name, column 4 as the parameter
' name and columns 14 and 15 as position. Remote_Connect picks a connection route, and each route
' calls FindDevice and then enables or clears the main buttons with SetMainFrmBtn or
' ClrMainFrmBtn. The read and write routines share MBRdRegBuf, the status label and the read/write
' button state, and most of them call UnLockDevCnfgRdPassWord before their main transfer.
Imports System.Threading.Thread
Imports System.IO.FileStream
Imports System.Windows.Forms
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region
#Region "Dynamic Controls Constructor"
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "NumericControl"
        Dim NumControl As New DK_MultiControls.DK_NumericUpDown()
        With NumControl
            ' Column 7 is the control name that LoadParameterFromBuffer_IC and
            ' FixInconsistentCC3Params later match against.
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            ' Column 3 selects how column 8 becomes the lower limit; any text other than
            ' "UNSIGNED" takes the signed path.
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = CType(tmpRow(8), Integer)
            Else
                ' UInteger minus an Integer literal widens to Long, so a stored 65036 gives a
                ' lower limit of -499; a stored value below 65535 always comes out negative.
                .LowLimit = CType(tmpRow(8), UInteger) - 65535
            End If
            .HighLimit = CType(tmpRow(9), Integer)
            .DefaultValue = CType(tmpRow(10), Integer)
            .DivideRatio = CDbl(tmpRow(11))
            .IncrementValue = CType(tmpRow(12), Integer)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            ' UpdateControl runs last so that it sees every limit and scaling property set above.
            .UpdateControl()
        End With
        Return NumControl
#End Region
    End Function
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "ComboBox Control"
        Dim ComboControl As New DK_MultiControls.DK_ComboBox()
        ' Column 18 holds the comma-separated item texts, so "Off,On" becomes a two-item list.
        Dim Temp_Str As String = tmpRow(18).ToString()
        Dim DescArr() As String = Temp_Str.Split(",")
        With ComboControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .UpdateList = DescArr
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            ' UpdateAll runs after UpdateList is assigned so the new items are applied.
            .UpdateAll()
        End With
        Return ComboControl
#End Region
    End Function
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "CheckBoxControl"
        Dim CkBxControl As New DK_MultiControls.DK_CheckBox()

        With CkBxControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return CkBxControl
#End Region
    End Function
    ''' <summary>
    ''' The button starts disabled, and its Click is routed to the same handler that the
    ''' button-sender control uses for MouseDown.
    ''' </summary>
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "PressureScheduler"
        Dim ButtonControl As New System.Windows.Forms.Button
        With ButtonControl
            .Name = tmpRow(7)
            .Text = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .AutoSize = True
            .Enabled = False
        End With
        AddHandler ButtonControl.Click, AddressOf Me.Btn_Snd_GrphEdit_Click
        Return ButtonControl
#End Region
    End Function
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "CheckBoxControl"
        Dim MaskUserControl1 As New DK_MultiControls.DK_MaskedBoxControl()
        With MaskUserControl1
            ' Only the control named "MK_Cntrl_UniqueID" becomes read-only; every other masked box
            ' stays editable.
            If tmpRow(7) = "MK_Cntrl_UniqueID" Then
                MaskUserControl1.TextReadOnly = True
            End If
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            ' Column 18 supplies the mask text here, while the combo box and IP selector read
            ' other data from the same column.
            .ChangeMask = tmpRow(18)
            .BackColor = Color.White
            .UpdateControl()
        End With
        Return MaskUserControl1
#End Region
    End Function
    ''' <summary>
    ''' Unlike most of the other builders, no UpdateAll or UpdateControl is called on the weekly
    ''' list after it is configured.
    ''' </summary>
    Private Function Create_WeeklyListControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "WeeklyList"
        Dim Weeklistcontrol1 As New DK_MultiControls.WeeklyList()
        With Weeklistcontrol1
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
        End With
        Return Weeklistcontrol1
#End Region
    End Function
    Private Function Create_ButtonSenderControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "ButtonSender"

        Dim Btn_Snd_Ctrl_1 As New DK_MultiControls.DK_ButtonSender()
        With Btn_Snd_Ctrl_1
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            .UpdateAll()
        End With
        ' MouseDown is wired rather than Click, so the shared handler fires on press.
        AddHandler Btn_Snd_Ctrl_1.MouseDown, AddressOf Me.Btn_Snd_GrphEdit_Click
        Return Btn_Snd_Ctrl_1
#End Region
    End Function
    ''' <summary>
    ''' As with the weekly list, the scheduler is positioned and named but no refresh method is
    ''' called.
    ''' </summary>
    Private Function Create_PressureSchedulerControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "PressureScheduler"
        Dim PressureSchedulerControl As New DK_MultiControls.DK_SchedulerDK45MKII()

        With PressureSchedulerControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
        End With

        Return PressureSchedulerControl
#End Region
    End Function
    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
#Region "IP Select Control"
        Dim IPSelectorControl As New DK_MultiControls.DK_IPSelectControl()
        With IPSelectorControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            ' Column 18 gives the starting IP text before UpdateAll refreshes the control.
            .IPasString = tmpRow(18)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return IPSelectorControl
#End Region
    End Function
#End Region
#Region "Public Functions"
    ''' <summary>
    ''' Returns 1 only when both the read of register 10615 and the follow-up write succeed; a
    ''' failed read returns that read's result and skips the write.
    ''' </summary>
    Public Function UnLockDevCnfgRdPassWord() As Byte
        Try
            ' Unlock the Read Password  - First Step :)
            Dim returnBuffer As Byte = 0
            SetMBVars(10615, 1, 1) ' 10615 is the address of Configuration Read Password.
            returnBuffer = Glb_ReadHoldingRegister()
            If (returnBuffer = 1) = True Then
                ' The value just read is copied into MBRegisterDataVar, which the single-register
                ' write then sends to address 8192.
                MBRegisterDataVar = MBRdRegBuf(0)
                SetMBVars(8192, 1, 1)
                returnBuffer = Glb_WriteSingleRegister()
                ' The 100 ms pause gives the device time after the unlock write before the caller
                ' starts its main transfer.
                Sleep(100)
            End If
            Return returnBuffer
        Catch ex As Exception
            If (0 = 1) = True Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads the identity block at 10379, builds a label string, shows it in the status strip and
    ''' returns it; Remote_*_Connect search this string for "DK45MKII".
    ''' </summary>
    Public Function FindDevice() As String
        Try
            Dim strBuffer As String = ""
            Dim HwVersion As Double, SwVersion As Double
            '******** Read Device ID. ********
            SetMBVars(10379, 3, 1)
            If (Glb_ReadHoldingRegister() = 1) = True Then
                Try  ' Try to Get Version.
                    ' Only the first three buffer entries are used: ID, hardware version and
                    ' software version.
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)
                    If DevTypInfo(0) = &HDC46 Then
                        strBuffer = "Device ID: DK45MKII"
                    Else
                        strBuffer = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    End If
                    ' The hardware value is printed as is with one decimal, so 3 shows as "3.0".
                    strBuffer &= " - HW Ver: " & MBRdRegBuf(1).ToString("0.0", Globalization.CultureInfo.InvariantCulture)
                    HwVersion = MBRdRegBuf(2)
                    ' The software register holds tenths, so 23 becomes 2.3 and shows as "2.3".
                    SwVersion = HwVersion / 10
                    strBuffer &= " - SW Ver: " & SwVersion.ToString("0.0", Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    ' Any failure while formatting falls back to the same text as a failed read,
                    ' so callers cannot tell the two cases apart.
                    strBuffer = "Device Not Found"
                End Try
            Else
                strBuffer = "Device Not Found"
            End If
            TlStrpLbl1_DeviceID.Text = strBuffer
            Return strBuffer
        Catch ex As Exception
            If (0 = 1) = True Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An outer exception returns an empty string, which also fails the "DK45MKII" check in
            ' the connect routines.
            Return ""
        End Try
    End Function
    Public Sub Remote_Connect()
        ' Values other than 1 to 4 run no route, so only the check below executes.
        Select Case ConnectionDataPack.ConnectionType
            Case 1
                '********* Manual TCP Connect ********
                Remote_TCP_Connect()
            Case 2
                '********* Scada TCP Connect ********
                Remote_SCADA_Connect()
            Case 3
                '********* USB Connect *******
                Remote_USB_Connect()
            Case 4
                '********* Serial Connect ********
                Remote_Serial_Connect()
        End Select

        ' "=" binds tighter than "And", so this means ConnectStatus And (CancelMonitoring = True).
        If ConnectStatus And ConnectionDataPack.CancelMonitoring = True Then
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                ' Clearing the flag makes the read buttons re-enable only once per connect,
                ' because each route sets it True again.
                FirstTimeDataReady = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' On a connected device whose label contains "DK45MKII" the buttons are enabled and connection
    ''' image 1 is shown; otherwise everything is cleared.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        If ConnectStatus = True Then
            ' These flags are reset before FindDevice so that Remote_Connect sees
            ' FirstTimeDataReady set after this route.
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceFound As String = FindDevice()
            ' Only the label FindDevice gives for ID &HDC46 passes, on every route.
            If InStr(DeviceFound, "DK45MKII") <> 0 Then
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
    ''' <summary>
    ''' Follows the same steps as the TCP route and shows the same connection image, index 1.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        If ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceFound As String = FindDevice()

            If InStr(DeviceFound, "DK45MKII") <> 0 Then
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
    Private Sub Remote_USB_Connect()
        If (ConnectStatus = True) Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            Dim DeviceFound As String = FindDevice()

            ' USB success shows connection image 2.
            If InStr(DeviceFound, "DK45MKII") <> 0 Then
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
        ' This runs on every path, so after a USB connect the menu item ends enabled, even though
        ' the branches above disable it.
        BtMdTlStrpMnItm.Enabled = True
    End Sub
    ''' <summary>
    ''' Unlike the other routes, the flags are set before ConnectStatus is checked, so they change
    ''' even when not connected, and the menu item is left untouched on success.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus = True Then
            Dim DeviceFound As String = FindDevice()
            If InStr(DeviceFound, "DK45MKII") <> 0 Then
                SetMainFrmBtn()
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
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True
        ' Reading is always enabled, but the write and RTC buttons are turned on only for a
        ' writeable device.
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
            FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End If
    End Sub
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        ' The RTC button is located by name inside the module tab's RTC group, the same lookup
        ' SetMainFrmBtn uses to enable it.
        FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        BtMdTlStrpMnItm.Enabled = False
        SimButEnb = False
        ' All three connection-status LEDs go back to image 0.
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub
    Public Sub Form_StopPollTimer()
        ' The Enabled check makes a second call harmless when the timer is already stopped.
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
#End Region
#Region "Read Write Defice Subfunctions"
    Private Sub ReadFromDevice()
        ' The tab and the read/write buttons stay locked for the whole synchronous transfer and
        ' are always released at the end.
        Main_TabLeft.Enabled = False 'We Disable program here and when we are reading from the device
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        ' If the unlock does not return 1, nothing is read and control drops straight to the
        ' re-enable step.
        Dim retVal As Integer = UnLockDevCnfgRdPassWord()
        If retVal = 1 Then
            ' Clear the Read Buffer then Read The parameters from device
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(0, 64, 24)
            SetPrgrssBrVal(True, 64, 24, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False
            retVal = Glb_ReadHoldingRegister()
            If retVal = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"
                ' The progress bar is reset only while the form still exists, since the form may
                ' be closed during the read.
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
                ' The order matters: registers become parameter bytes, then the IO list and GUI
                ' controls are filled from those bytes.
                ConvertParametersToByte()
                UpdateIOList()
                UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                ParameterRead = True
            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Me.IsDisposed = False Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If
        End If
        Main_TabLeft.Enabled = True
        ' ParameterRead is never set back to False here, so one earlier success keeps all buttons
        ' available even after a later failure.
        If ParameterRead = True Then
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Else
            Set_ReadWriteButtons(ReadWriteButtonsState.ReadAvaible)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the reads, no unlock is done before this write.
    ''' </summary>
    Private Sub WriteToDevice()
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        ' GUI values are first copied into the parameters, then packed into registers, and only
        ' then is the block written; changing this order would send stale values.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        SetMBVars(0, 64, 24)
        SetPrgrssBrVal(True, 64, 24, 1, 0)
        TlStrp_ReadState.Text = "Write Started"
        ReadSequenceSuccesfullyDone = False
        Dim retVal As Integer = Glb_WriteMultiRegister()
        If retVal = 1 Then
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
        Main_TabLeft.Enabled = True
        ' All buttons are re-enabled whether the write succeeded or failed.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    Private Sub WriteRTCtoDevice()
        Try
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            ' *************  Unlock The Read Password ************
            Dim retVal As Integer = UnLockDevCnfgRdPassWord()
            ' ************************************************************
            ConvBytesToInt(SetRTCtoDevice())
            If retVal = 1 Then
                ' Seven registers starting at 8192 are written, the same address the unlock
                ' routine writes its value to.
                SetMBVars(8192, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False
                retVal = Glb_WriteMultiRegister()
                If retVal = 1 Then
                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Me.IsDisposed = False Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Me.IsDisposed = False Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If
            End If
        Catch ex As Exception
            If (0 = 1) = True Then MessageBox.Show("frmGlobalMain_411/WriteRTCtoDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' These lines sit after the Try block, so the tab and buttons are restored even if an
        ' exception was raised.
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    Private Sub ReadUniqIDFromDevice()
        Try
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            ' *************  Unlock The Read Password ************
            Dim retVal As Integer = UnLockDevCnfgRdPassWord()
            ' ************************************************************
            If retVal = 1 Then
                ' Clear the Read Buffer then Read The parameters from device
                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                ' The request starts at &H5BB3 with a second argument of 2 * 15, which is 30.
                SetMBVars(&H5BB3, 2 * 15, 1)
                SetPrgrssBrVal(True, 2 * 15, 1, 1, 0)
                TlStrp_ReadState.Text = "Reading Unique ID"
                ReadSequenceSuccesfullyDone = False
                retVal = Glb_ReadHoldingRegister()
                If retVal = 1 Then
                    TlStrp_ReadState.Text = "Read Successfull"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                    ' The _2 conversion and GUI update routines are used here instead of the ones
                    ' used by ReadFromDevice.
                    ConvertParametersToByte_2()
                    UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)
                Else
                    TlStrp_ReadState.Text = "Read Fail"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If
        Catch ex As Exception
            If (0 = 1) = True Then MessageBox.Show("frmGlobalMain_411/ReadUniqIDFromDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    ''' <summary>
    ''' Translates values between the raw device codes and what the current-transformer ratio
    ''' controls show, in both directions; any other control passes through unchanged.
    ''' </summary>
    Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Integer, ByVal op As ParameterReadWriteOperation) As Integer
        Dim outVal As Integer = val
        Select Case op
            Case ParameterReadWriteOperation.Read
                If TypeOf ctrl Is DK_MultiControls.DK_ComboControl3 Then
                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                        Dim tempCntrl As DK_MultiControls.DK_ComboControl3 = ctrl
                        ' Raw 0 shows as 5 and raw 1 shows as 1; any other raw value is passed
                        ' through as is.
                        If val = 0 Then outVal = 5
                        If val = 1 Then outVal = 1
                        ' CByte throws OverflowException for values outside 0 to 255; the raw code
                        ' is kept for the ratio conversions and the displayed value separately.
                        CurrentTrfRatioMul = CByte(val)
                        CurrenTrfRaioMulLast = CByte(outVal)
                    ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                        Dim tempCntrl As DK_MultiControls.DK_ComboControl3 = ctrl
                        ' The step depends on the multiplier stored during the last read, so the
                        ' result follows whichever multiplier row was processed before this one.
                        If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then
                            ' different increment rates should be applied
                            Dim temp As Integer = tempCntrl.ReadValue
                            tempCntrl.IncrementValue = 5
                            tempCntrl.TrcBarTick = 5
                            tempCntrl.UpdateAll()
                            tempCntrl.ReadValue = temp
                            ' With a 5 multiplier the ratio is stored in units of 5, so raw 20
                            ' shows as 100.
                            outVal = val * 5
                        ElseIf CurrentTrfRatioMul = 1 Then
                            ' different increment rates should be applied
                            Dim temp As Integer = tempCntrl.ReadValue
                            tempCntrl.IncrementValue = 1
                            tempCntrl.TrcBarTick = 1
                            tempCntrl.UpdateAll()
                            tempCntrl.ReadValue = temp
                        End If
                    End If
                End If
            Case ParameterReadWriteOperation.Write
                ' The write branch matches by name only, with no type check.
                If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                    ' Convert value back to bytecode form
                    If val = 5 Or val = 0 Then outVal = 0
                    If val = 1 Then outVal = 1
                ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                    ' Uses the multiplier from the last read. "/" gives a Double that is rounded
                    ' to Integer on assignment, so 100 becomes 20 and 102 becomes 20, and a
                    ' halfway value such as 62.5 rounds to the even value 62.
                    If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then
                        ' value comes in as real value. we need to change it to bytecode value
                        outVal = val / 5
                    ElseIf CurrentTrfRatioMul = 1 Then
                        ' value comes in as real value. we need to change it to bytecode value
                        outVal = val
                    End If
                End If
        End Select
        Return outVal
    End Function
#End Region
#Region "RemoteControls"
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        ' The cast throws InvalidCastException if the control is not a DK_InputController411.
        Dim tmpCntrl As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
        For Each IC_ParRow As DataRow In DT_ParameterControls.Rows
            ' Every table row whose column 7 matches the control name is applied, so duplicate
            ' rows are loaded more than once.
            If IC_ParRow(7) = control.Name Then
                Dim strArr() As String = IC_ParRow(0).ToString().Split(",")
                Dim startPos As Integer = CInt(IC_ParRow(1))
                ' Column 0 must contain at least one comma; the second field gives the base
                ' address of the input's user strings.
                Dim strtpnt As Integer = GetParameterAddress(strArr(1))
                Dim val1 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(startPos))
                Dim val2 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(startPos + 1)) << 8
                ' The two buffer bytes form a little-endian 16-bit word, so bytes &H34 then &H12
                ' give &H1234.
                Dim val3 As UInt16 = val1 Or val2
                tmpCntrl.ReadParamterConfigValue = val3
                Dim SelectedStringVal As Integer = tmpCntrl.IsInputStringSelected
                If SelectedStringVal > -1 Then
                    ' Each user string occupies 22 entries, so selection index 2 starts 44 entries
                    ' past the base address.
                    strtpnt += SelectedStringVal * 22
                    Dim UserString(21) As Char
                    For jj As Integer = 0 To 21
                        ' Each buffer entry is turned directly into one character, with no
                        ' decoding of multi-byte sequences.
                        UserString(jj) = ChrW(DK411_ConfigBuffer(strtpnt + jj))
                    Next
                    tmpCntrl.GetUserString = UserString
                End If
            End If
        Next
    End Sub
#End Region

End Class
End Namespace
