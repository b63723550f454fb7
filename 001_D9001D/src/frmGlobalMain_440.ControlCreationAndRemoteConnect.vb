' Builds the form's parameter controls from rows of the device description table and manages a
' Modbus-style session with the device. Each Create_*_FirstTime function reads fixed column
' positions from one DataRow (7 name, 14 left, 15 top, 4 label, and so on) and returns a
' configured control for the caller to place. Remote_Connect sends control to one connect routine
' per link type; each routine calls FindDevice and enables or clears the main buttons depending on
' the reply. Reading, writing and setting the clock all first call UnLockDevCnfgRdPassWord, then
' load SetMBVars and run a shared read or write routine. The form stays disabled while that runs.
Imports System.Threading
Imports D9001D.Module_DKM_411

Namespace D9001D
Partial Public Class frmGlobalMain_440
        Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region '******************************************************************

#Region "Methods"

#Region "Create Function"

    ''' <summary>
    ''' Column 18 holds a comma-separated list, column 5 the input number. Assigning DataRow objects
    ''' straight to typed properties relies on Visual Basic's implicit late conversion, so a DBNull
    ''' or non-numeric cell throws at the matching assignment.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_InputController411
        ' Form Control Properties

        Dim ListItem As String = tmpRow(18).ToString
        ' Splitting an empty cell still yields one element, an empty string, so the control always
        ' receives a non-null array.
        Dim ListArray As String() = ListItem.Split(",")

        With tmpControl
            .Name = tmpRow(7)                                               ' ID Name
            .Left = tmpRow(14)                                              ' Left
            .Top = tmpRow(15)                                               ' Top
            .SetInputNo = tmpRow(5)
            .InputFunctions = ListArray
            .BackColor = Color.White
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Builds a screen selection control whose variable list comes from column 18. A fixed six-word
    ''' mask is passed to SetStringsMask; the control's use of it is not visible here.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_ScreenSelection

        Dim StringMask(5) As UInteger

        ' Form Control Properties
        Dim ListItem As String = tmpRow(18).ToString
        Dim ListArray As String() = ListItem.Split(",")

        With tmpControl
            .Name = tmpRow(7)                                               ' ID Name
            .Left = tmpRow(14)                                              ' Left
            .Top = tmpRow(15)                                               ' Top
            .ScreenVariables = ListArray

            .BackColor = Color.White
            ' The mask words are passed through to the control unchanged.
            StringMask(0) = 3892314111
            StringMask(1) = 4294967229
            StringMask(2) = 4294967295
            StringMask(3) = 0
            StringMask(4) = 384
            StringMask(5) = 64

            .SetStringsMask = StringMask
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Column 3 marks signedness, columns 8 to 12 hold low, high, default, divide ratio and
    ''' increment. UpdateAll runs last so the control is rebuilt after every property is set.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_ComboControl3

        With tmpControl
            .Name = tmpRow(7)                                               ' ID Name
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)

            ' For any value other than "UNSIGNED" the stored low limit is shifted down by 65535;
            ' for example a stored 65530 gives a LowLimit of -5.
            If (tmpRow(3) = "UNSIGNED") Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CInt(CUInt(tmpRow(8)) - 65535)
            End If

            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            ' Going through Double first lets a cell such as "10.0" convert; CInt then rounds half
            ' to even, so "2.5" becomes 2.
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))

            .BackColor = Color.White

            .Left = tmpRow(14)                                              ' Left
            .Top = tmpRow(15)                                               ' Top

            .UpdateAll()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Unlike the ComboControl3 builder, this one applies column 8 as the low limit without the
    ''' signed adjustment and sets no increment.
    ''' </summary>
    Private Function Create_ComboControl440_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_ComboControl440

        With tmpControl
            .Name = tmpRow(7)                                               ' ID Name
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)

            .LowLimit = tmpRow(8)

            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))

            .BackColor = Color.White

            .Left = tmpRow(14)                                              ' Left
            .Top = tmpRow(15)                                               ' Top

            .UpdateAll()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Uses the same column layout and signed low-limit shift as the ComboControl3 builder, but
    ''' refreshes through UpdateControl instead of UpdateAll.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_NumericUpDown

        With tmpControl
            .Name = tmpRow(7)                                               ' ID Name
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)

            If (tmpRow(3) = "UNSIGNED") Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CInt(CUInt(tmpRow(8)) - 65535)
            End If

            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))

            .Left = tmpRow(14)                                              ' Left
            .Top = tmpRow(15)                                               ' Top

            .BackColor = Color.White

            .UpdateControl()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' The drop-down entries come from the comma-separated column 18, split in the same way as the
    ''' other list builders.
    ''' </summary>
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_ComboBox

        ' Form Control Properties
        Dim ListItem As String = tmpRow(18).ToString
        Dim ListArray As String() = ListItem.Split(",")

        With tmpControl
            .Name = tmpRow(7)                                           ' ID Name
            .ParameterName = tmpRow(4)
            .UpdateList = ListArray

            .Left = tmpRow(14)                                          ' Left
            .Top = tmpRow(15)                                           ' Top

            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Only the name, label and position come from the row; the checked state is not set here.
    ''' </summary>
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_CheckBox

        ' Form Control Properties
        With tmpControl
            .Name = tmpRow(7)                                           ' ID Name 
            .ParameterName = tmpRow(4)

            .Left = tmpRow(14)                                          ' Left
            .Top = tmpRow(15)                                           ' Top

            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Column 4 becomes the button caption. Every button built here is wired to the same Click
    ''' handler, which decides what to do from the button's name.
    ''' </summary>
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New Button

        ' Form Control Properties
        With tmpControl
            .Name = tmpRow(7)                                ' ID Name
            .Text = tmpRow(4)                                ' Button Text

            ' Left
            .Left = tmpRow(14)                               ' Row 14

            ' Top
            .Top = tmpRow(15)                                ' Row 15

            ' AutoSize lets the caption from the table fix the width, since no width column is
            ' read.
            .AutoSize = True
            .Enabled = True
        End With

        ' Button Events
        AddHandler tmpControl.Click, AddressOf MK_OK_Event

        Return tmpControl
    End Function

    'Buttons made from the device file: the RTC button sets the device clock
    Private Sub MK_OK_Event(ByVal sender As Object, ByVal e As EventArgs)
        ' Any generated button other than the RTC button does nothing when clicked.
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub

    ''' <summary>
    ''' Column 18 supplies the input mask here rather than a list.
    ''' </summary>
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_MaskedBoxControl

        With tmpControl
            ' The unique ID field is set read-only before the name is assigned, so that field can
            ' only be displayed.
            If (tmpRow(7) = "MK_Cntrl_UniqueID") Then
                .TextReadOnly = True
            End If

            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)

            .Left = tmpRow(14)
            .Top = tmpRow(15)

            .ChangeMask = tmpRow(18)
            .BackColor = Color.White
            .UpdateControl()
        End With

        Return tmpControl
    End Function

    ''' <summary>
    ''' Column 18 is passed as the initial address text.
    ''' </summary>
    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim tmpControl As New DK_MultiControls.DK_IPSelectControl

        With tmpControl
            .Name = tmpRow(7)                               ' ID Name
            .ParameterName = tmpRow(4)

            .Left = tmpRow(14)                              ' Left
            .Top = tmpRow(15)                               ' Top

            .IPasString = tmpRow(18)

            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpControl
    End Function

#End Region '----------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Sends the unlock value to the device as a single register write and returns 1 when that
    ''' write reports 1, otherwise 0. Read, write and clock-setting all check this result before
    ''' transferring data.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Dim ReadResault As Byte
        Dim UnLockKey As Byte

        Try
            UnLockKey = 0

            ' The value to write is placed in MBRegisterDataVar before SetMBVars selects the
            ' target register, because Glb_WriteSingleRegister takes no arguments and uses this
            ' shared state.
            MBVariable.MBRegisterDataVar = 3282
            MBVariable.SetMBVars(&H4000, 1, 1)
            UnLockKey = MBVariable.Glb_WriteSingleRegister()

            ' Pauses 100 ms after the unlock so the device has time before the next request.
            Thread.Sleep(100)

            If UnLockKey = 1 Then
                ReadResault = 1
            Else
                ReadResault = 0
            End If

        Catch ex As Exception
            ' Any exception is reported only when message display is allowed, and the result stays
            ' 0, so callers skip the transfer.
            If (EXCEPTION_MSG_PERMISSION) Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ReadResault = 0
        End Try

        Return ReadResault
    End Function

    ''' <summary>
    ''' Reads four holding registers, decodes two little-endian 32-bit floats as hardware and
    ''' software versions, and returns a text such as "Device ID: xxxx - HW Ver: 1.2 - SW Ver: 3.4".
    ''' It returns "Device Not Found" when the read fails and an empty string on an exception. The
    ''' connect routines look for "D440" in this text.
    ''' </summary>
    Public Function FindDevice() As String
        Dim TmpStr As String
        Dim HwVer As Single
        Dim SwVer As Single

        Try
            TmpStr = ""
            DevTypInfo(0) = 54336
            ' Clearing the receive buffer first keeps leftover data from an earlier request from
            ' being decoded if the read returns less.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)

            SetMBVars(&H7114, 4, 1)
            If Glb_ReadHoldingRegister() = 1 Then

                ' Each float spans two 16-bit registers, so registers 0-1 give the hardware
                ' version and 2-3 the software version.
                HwVer = Convert_MBUint32FloatLittleEndian(MBRdRegBuf(0), MBRdRegBuf(1))
                SwVer = Convert_MBUint32FloatLittleEndian(MBRdRegBuf(2), MBRdRegBuf(3))

                '-----------------------------------------------------------------------------------------------------
                DevTypInfo(1) = CSng(HwVer * 10)                            '                       Device HW Ver
                ' Versions are kept times ten; a software version of 3.4 is stored as 34 and shown
                ' again as "3.4" by dividing by ten below.
                DevTypInfo(2) = CSng(SwVer * 10)                            '                       Device SW Ver

                ' Invariant culture keeps the decimal point as "." whatever the PC's regional
                ' settings. The device ID part is the fixed first entry of DevTypInfo written as
                ' four hex digits.
                TmpStr = "Device ID: " + DevTypInfo(0).ToString("X4") + " - HW Ver: " + (DevTypInfo(1) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture) + " - SW Ver: " + (DevTypInfo(2) / 10).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                TlStrpLbl1_DeviceID.Text = TmpStr
                Return TmpStr
            Else
                TmpStr = "Device Not Found"
                Return TmpStr
            End If
        Catch ex As Exception
            If (EXCEPTION_MSG_PERMISSION) Then MsgBox(" FindDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Runs the connect routine for the current link type; an unknown type runs none and only the
    ''' check below follows.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case ConnectionTypes.SCADA
                Remote_SCADA_Connect()
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.Serial
                Remote_Serial_Connect()
            Case Else
        End Select

        ' The branch routines set FirstTimeDataReady to True on a connected link, so on the first
        ' pass with monitoring cancelled the read buttons are enabled once and the flag is reset.
        ' Later calls do nothing until a branch sets it again.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' On a connected link this resets the request and first-data flags, then identifies the
    ''' device. Only a reply containing "D440" enables the main buttons and shows connection image
    ''' 1; otherwise everything is cleared.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim TmpStr As String

        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            TmpStr = FindDevice()
            ' InStr returns the match position, so any nonzero position counts as True. "Device
            ' Not Found" and the empty error text never match.
            If InStr(TmpStr, "D440") Then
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
    ''' Follows the same steps as the TCP routine and also shows image 1 on success.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        Dim TmpStr As String

        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            TmpStr = FindDevice()
            If InStr(TmpStr, "D440") Then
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
    ''' Follows the same checks as the TCP routine but shows image 2 on success.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim TmpStr As String
        If ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

            TmpStr = FindDevice()
            If InStr(TmpStr, "D440") Then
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

        ' Runs after every branch, so this menu item ends up enabled whether the device was found
        ' or not, overriding the disabling above and in ClrMainFrmBtn.
        BtMdTlStrpMnItm.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike the other routines, this one resets the flags before checking the link, so they
    ''' change even when not connected. It shows image 0 and leaves the menu item as it was on
    ''' success.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        Dim TmpStr As String

        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring

        If ConnectStatus Then
            TmpStr = FindDevice()
            If InStr(TmpStr, "D440") Then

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

    ''' <summary>
    ''' Reading is always enabled. Writing and the RTC set button depend on DeviceIsWriteable, and
    ''' are not disabled here when it is False.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True

        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
            ' The RTC button is located through its tab page, tab index and group box names,
            ' because it is generated from the table and is not a designer field.
            FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End If
    End Sub

    ''' <summary>
    ''' Puts the form back in its disconnected state: transfer buttons, RTC button and menu item
    ''' off, simulation flag cleared, and all three status LEDs set to image 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        BtMdTlStrpMnItm.Enabled = False
        SimButEnb = False

        ' USB --> LED Off
        TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)

        TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)

        TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

    End Sub

    ''' <summary>
    ''' Stops the polling timer only if it is running; calling it again does nothing.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs a full parameter read. The tab area and the read/write buttons are disabled for the
    ''' whole call and are always re-enabled at the end, even when the unlock fails and nothing is
    ''' read.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim ReadRes As Integer

        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReadRes = UnLockDevCnfgRdPassWord()

        If ReadRes = 1 Then
            ' The read uses the same block start and sizes as the write below, and the progress
            ' bar is given the same sizes.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(&H7100, &H40, &H10)
            SetPrgrssBrVal(True, &H40, &H10, 1, 0)
            TlStrp_ReadState.Text = "Read Started"

            ReadSequenceSuccesfullyDone = False

            ReadRes = Glb_ReadHoldingRegister()

            If ReadRes = 1 Then

                TlStrp_ReadState.Text = "Read Successfull"
                ' The progress bar is only touched if the form still exists, since the read may
                ' finish after the form is closed.
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                End If

                ' Raw registers are converted before the GUI update, which reads the converted
                ' parameters.
                ConvertParametersToByte()
                ' The GUI controls are refreshed only when a tab other than the first is selected,
                ' or on the first read after startup; FirstReadStts is cleared so later reads on
                ' the first tab skip the refresh.
                If (Main_TabLeft.SelectedIndex <> 0) Or FirstReadStts Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    FirstReadStts = False
                End If

                ParameterRead = True
            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                End If
            End If
        End If

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Writes the parameter block to the device with the same block settings as the read.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim WriteResault As Integer

        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        WriteResault = UnLockDevCnfgRdPassWord()
        ' Parameters are collected from the controls and converted before the unlock result is
        ' checked, so this happens even when the unlock fails and nothing is sent.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()

        If WriteResault = 1 Then

            SetMBVars(&H7100, &H40, &H10)
            SetPrgrssBrVal(True, &H40, &H10, 1, 0)

            TlStrp_ReadState.Text = "Write Started"

            ' The flag is cleared before the write in the same way as for a read, so it does not
            ' show an earlier read as complete.
            ReadSequenceSuccesfullyDone = False
            WriteResault = Glb_WriteMultiRegister()

            If WriteResault = 1 Then
                TlStrp_ReadState.Text = "Write Successfull"

                '-------------------------------------------------------------------------------
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                End If

            Else
                TlStrp_ReadState.Text = "Write Fail"
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                End If
            End If
        End If

        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Sends the current clock to the device as a separate seven-register block. It is started by
    ''' the generated RTC button.
    ''' </summary>
    Private Sub WriteRTCtoDevice()
        Dim WriteResault As Integer

        Try
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

            WriteResault = UnLockDevCnfgRdPassWord()

            ' The clock data is prepared before the unlock result is tested, so a failed unlock
            ' still builds the data but sends nothing.
            ConvBytesToInt(SetRTCtoDevice())

            If WriteResault = 1 Then

                SetMBVars(&H7700, &H7, &H1)                       ' &H7 = 7
                SetPrgrssBrVal(True, &H7, &H1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"

                ReadSequenceSuccesfullyDone = False
                WriteResault = Glb_WriteMultiRegister()

                If WriteResault = 1 Then
                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Not Me.IsDisposed Then
                        ' The progress bar is closed with the parameter-block sizes, not the
                        ' seven-register sizes used to start it.
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    End If

                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)
                    End If
                End If
            End If

        Catch ex As Exception
            If (EXCEPTION_MSG_PERMISSION) Then MessageBox.Show("frmGlobalMain_440/WriteRTCtoDevice() -->" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' These lines sit after the Try block, so the form is re-enabled even when an exception is
        ' caught above.
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    ''' <summary>
    ''' Converts the current transformer ratio pair between control values and device values. In
    ''' Write mode the multiplier choice 0 is stored as 5 and 1 as 1, and the ratio is multiplied by
    ''' 5 when the step is 5. Read mode reverses this. Other controls and values pass through
    ''' unchanged, and any exception returns 0.
    ''' </summary>
    Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Integer, ByVal op As ParameterReadWriteOperation) As Integer
        Dim CntrlVal As Integer

        Try
            CntrlVal = val
            Select Case op
                Case ParameterReadWriteOperation.Write
                    If TypeOf ctrl Is DK_MultiControls.DK_ComboControl3 Then
                        If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                            Dim TmpCC3 = (CType(ctrl, DK_MultiControls.DK_ComboControl3))
                            ' For example, control choice 0 gives a device value of 5 and choice 1
                            ' gives 1; any other value is passed through unchanged.
                            If val = 0 Then CntrlVal = 5
                            If val = 1 Then CntrlVal = 1

                            ' The raw control choice, not the converted value, is kept in
                            ' CurrentTrfRatioMul, so the ratio branch sees 0 or 1 here. That
                            ' branch only uses it correctly if the multiplier control is processed
                            ' first.
                            CurrentTrfRatioMul = CByte(val)
                            CurrenTrfRaioMulLast = CByte(CntrlVal)
                        ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then
                            Dim TmpCC3 = (CType(ctrl, DK_MultiControls.DK_ComboControl3))

                            If (CurrentTrfRatioMul = 0) Or (CurrentTrfRatioMul = 5) Then
                                ' The shown value is saved and restored around UpdateAll, because
                                ' changing the step and tick rebuilds the control.
                                Dim IncRet As Integer = TmpCC3.ReadValue
                                TmpCC3.IncrementValue = 5
                                TmpCC3.TrcBarTick = 5
                                TmpCC3.UpdateAll()
                                TmpCC3.ReadValue = IncRet

                                ' With a step of 5 the control counts in fives; a control value of
                                ' 20 is sent as 100.
                                CntrlVal = val * 5
                            ElseIf CurrentTrfRatioMul = 1 Then
                                ' With a multiplier of 1 the control's step is set to 1 and the
                                ' value is sent unchanged.
                                Dim IncRet As Integer = TmpCC3.ReadValue
                                TmpCC3.IncrementValue = 1
                                TmpCC3.TrcBarTick = 1
                                TmpCC3.UpdateAll()
                                TmpCC3.ReadValue = IncRet
                            End If
                        End If
                    End If
                ' The read branch does not check the control type, so any control with these names
                ' is converted.
                Case ParameterReadWriteOperation.Read
                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
                        If (val = 5) Or (val = 0) Then CntrlVal = 0
                        If val = 1 Then CntrlVal = 1

                    ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then

                        ' Division here gives a Double that is rounded into the Integer, so 100
                        ' reads back as 20 and 102 as 20. The multiplier used is the one stored by
                        ' the last write conversion.
                        If (CurrentTrfRatioMul = 0) Or (CurrentTrfRatioMul = 5) Then CntrlVal = val / 5
                        If CurrentTrfRatioMul = 1 Then CntrlVal = val
                    End If
            End Select
            Return CntrlVal
        Catch ex As Exception
            ' The message includes the control name and the input value so the failing parameter
            ' can be found.
            If (EXCEPTION_MSG_PERMISSION) Then MessageBox.Show("frmGlobalMain_440/FixInconsistentCC3Params() -->" + vbCrLf + ex.Message + vbCrLf + ctrl.Name + vbCrLf + val.ToString, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End Try
    End Function

#End Region '********************************************************************************************************

End Class
End Namespace
