' Builds the parameter-editing controls from rows of a parameter table, connects to a device and
' identifies it, and moves configuration data between the device's holding registers and the form.
' Each connect routine calls FindDevice and enables the read and write buttons only when the
' returned label contains "DK70". The parameter read, the unique-ID read and the RTC write first
' call UnLockDevCnfgRdPassWord and go on only when it returns 1. Each transfer disables the left
' tab and the read/write buttons and re-enables them when it finishes. The LoadParameterFromBuffer
' routines decode 16-bit values and fixed-length strings from DK411_ConfigBuffer for the
' input-controller controls.
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

#Region "--- DIG Variables --- -->"




#End Region

#Region "--- PRG Variables --- -->"
#End Region

#Region " --- DT_ParameterControls Create Control Functions --- "


    '=============================================================================
    ' DK_CheckBox
    '=============================================================================
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control

        ' Every creator reads the same row layout: column 7 is the control name, column 4 the
        ' parameter name (a plain button's text), and columns 14 and 15 the left and top position;
        ' a null or non-numeric position cell makes CType throw.
        Dim DKCheckBox As New DK_MultiControls.DK_CheckBox

        With DKCheckBox
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            .UpdateAll()
        End With

        Return DKCheckBox
    End Function

    '=============================================================================
    ' DK_Button
    '=============================================================================
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control

        ' A plain WinForms button, created disabled; SetMainFrmBtn enables the one named
        ' Btn_Cntrl_SET_RTC only when a writable DK70 is found, and ClrMainFrmBtn disables it
        ' again.
        Dim DKButton As New Button

        With DKButton
            .Name = CType(tmpRow(7), String)
            .Text = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .AutoSize = True
            .Enabled = False
        End With

        ' Every button built this way shares one handler, which decides what to do from the
        ' control name.
        AddHandler DKButton.Click, AddressOf BtnFncClick

        Return DKButton
    End Function

    'Buttons made from the device file: the RTC button sets the device clock
    Private Sub BtnFncClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Clicks on any other table-built button do nothing here; the RTC button runs the unlock,
        ' conversion and seven-register write in WriteRTCtoDevice.
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub

    '=============================================================================
    ' DK_MaskedBoxControl
    '=============================================================================
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim MaskedBox As New DK_MultiControls.DK_MaskedBoxControl

        With MaskedBox
            ' Only the control named MK_Cntrl_UniqueID is made read-only; every other masked box
            ' stays editable.
            If tmpRow(7) = "MK_Cntrl_UniqueID" Then MaskedBox.TextReadOnly = True
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            ' Column 18 carries the mask text for this control type; the IP selector reads the
            ' same column as its address text.
            .ChangeMask = CType(tmpRow(18), String)
            .BackColor = Color.White
            .UpdateControl()
        End With

        Return MaskedBox
    End Function

    '=============================================================================
    ' WeeklyList
    '=============================================================================
    Private Function Create_WeeklyListControl_FirstTime(ByVal tmpRow As DataRow) As Control

        ' Unlike the check box and button sender, the weekly list and both scheduler creators make
        ' no refresh call after their properties are set.
        Dim WkList As New DK_MultiControls.WeeklyList

        With WkList
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
        End With

        Return WkList

    End Function

    '=============================================================================
    ' DK_ButtonSender
    '=============================================================================
    Private Function Create_ButtonSenderControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim DKButtonSender As New DK_MultiControls.DK_ButtonSender

        With DKButtonSender
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
            .UpdateAll()

            ' The handler is attached to MouseDown rather than Click, so it fires as soon as any
            ' mouse button is pressed, before release.
            AddHandler DKButtonSender.MouseDown, AddressOf Btn_Snd_GrphEdit_Click

        End With

        Return DKButtonSender
    End Function

    '=============================================================================
    ' PressureScheduler DK-70
    '=============================================================================
    Private Function Create_PressureSchedulerControl_FirstTime(ByVal tmpRow As DataRow) As Control

        ' This creator and the next differ only in the scheduler class they instantiate; both take
        ' the same row columns.
        Dim PressureScheduler As New DK_MultiControls.DK_SchedulerDK45MKII

        With PressureScheduler
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
        End With

        Return PressureScheduler
    End Function

    Private Function Create_PressureSchedulerDK70Control_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim PressureSchedulerDK70 As New DK_MultiControls.DK_SchedulerDK70

        With PressureSchedulerDK70
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            .BackColor = Color.White
        End With

        Return PressureSchedulerDK70
    End Function

    '=============================================================================
    ' IPSelectorControl
    '=============================================================================
    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim IPSelectControl As New DK_MultiControls.DK_IPSelectControl

        With IPSelectControl
            .Name = CType(tmpRow(7), String)
            .ParameterName = CType(tmpRow(4), String)
            .Left = CType(tmpRow(14), Integer)
            .Top = CType(tmpRow(15), Integer)
            ' The IP address text comes from column 18, the same column the masked box uses for
            ' its mask, and is assigned before UpdateAll.
            .IPasString = CType(tmpRow(18), String)
            .BackColor = Color.White
            .UpdateAll()

        End With

        Return IPSelectControl
    End Function

#End Region

#Region " --- * --- DEVICE Functions --- DEVICE Functions --- DEVICE Functions --- * ---"

    ''' <summary>
    ''' Reads one holding register at 10615. If that read returns 1, it writes the value read back
    ''' as a single register at 8192, then waits 100 ms before returning. The result is the read
    ''' status when the read fails and the write status otherwise, so 1 means both steps succeeded;
    ''' any exception yields 0. ReadFromDevice, WriteRTCtoDevice and ReadUniqIDFromDevice continue
    ''' only on 1.
    ''' </summary>
    Public Function UnLockDevCnfgRdPassWord() As Byte

        Try
            '------------------------------------
            '--- Reset Variables and Controls ---
            '------------------------------------
            Dim tmpReadHoldingRegister As Byte = 0
            '-------------------------------------
            '--- Send Serial Number To Arm Code --
            '-------------------------------------

            MBVariable.SetMBVars(10615, 1, 1)
            tmpReadHoldingRegister = MBVariable.Glb_ReadHoldingRegister()

            If tmpReadHoldingRegister = 1 Then

                ' The value just read is placed in MBRegisterDataVar before the request is
                ' retargeted to register 8192 and written.
                MBVariable.MBRegisterDataVar = MBVariable.MBRdRegBuf(0)
                MBVariable.SetMBVars(8192, 1, 1)
                tmpReadHoldingRegister = MBVariable.Glb_WriteSingleRegister()
                Threading.Thread.Sleep(100)

            End If

            Return tmpReadHoldingRegister

        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Reads three holding registers from 10609 into DevTypInfo and builds a label that is also
    ''' shown in TlStrpLbl1_DeviceID. The three registers give the ID, the hardware version and the
    ''' software version in tenths: registers 0x1234, 2 and 15 yield "Device ID: 1234 - HW Ver: 2.0
    ''' - SW Ver: 1.5". A failed read or a conversion error gives "Device Not Found". An exception
    ''' outside the inner block returns an empty string and leaves the label unchanged.
    ''' </summary>
    Public Overloads Function FindDevice() As String

        Try
            Dim tmpString As String
            Dim tmpDevID As Double
            Dim tmpDevVer As Double

            tmpString = ""

            '------------------------------------------
            '--- Read Holding Register 10609, Length 3 ---
            '------------------------------------------
            MBVariable.SetMBVars(10609, 3, 1)

            If MBVariable.Glb_ReadHoldingRegister() = 1 Then
                Try
                    MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                    MBVariable.DevTypInfo(1) = MBVariable.MBRdRegBuf(1)
                    MBVariable.DevTypInfo(2) = MBVariable.MBRdRegBuf(2)

                    ' Only this constant produces the text "DK70". Other IDs are printed as four
                    ' hex digits, which can never contain the letter K, so the connect routines'
                    ' test for "DK70" passes for this ID alone.
                    If MBVariable.DevTypInfo(0) = &HDC70US = True Then
                        tmpString = "Device ID: DK70"
                    Else
                        tmpString = "Device ID: " & MBVariable.MBRdRegBuf(0).ToString("X4")
                    End If

                    ' The hardware version is printed as the raw register value with one decimal,
                    ' so 2 becomes "2.0"; InvariantCulture keeps the dot as separator whatever the
                    ' machine locale.
                    tmpString = tmpString & " - HW Ver: " & MBVariable.MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

                    tmpDevVer = MBVariable.MBRdRegBuf(2)
                    ' The software version is held in tenths, so a register value of 15 becomes
                    ' 1.5.
                    tmpDevVer /= 10

                    tmpString = tmpString & " - SW Ver: " & tmpDevVer.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    tmpString = "Device Not Found"
                End Try

            Else
                tmpString = "Device Not Found"
            End If

            TlStrpLbl1_DeviceID.Text = tmpString
            Return tmpString


        Catch ex As Exception
            If False Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try

    End Function

#End Region

#Region " --- * --- Connect Functions --- Connect Functions --- * --- "

    Public Sub Remote_Connect()
        ' A connection type not listed here falls through with no connect attempt, and the button
        ' check below still runs.
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP : Remote_TCP_Connect()
            Case ConnectionTypes.USB : Remote_USB_Connect()
            Case ConnectionTypes.SCADA : Remote_SCADA_Connect()
            Case ConnectionTypes.SERIAL : Remote_Serial_Connect()
        End Select

        ' Each connect routine sets FirstTimeDataReady, the TCP, SCADA and USB ones only when
        ' connected and the serial one always. So with monitoring cancelled, the read buttons are
        ' enabled once and the flag is cleared, which stops later calls from repeating it.
        If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
        End If
    End Sub

    Private Sub Remote_TCP_Connect()

        If MBVariable.ConnectStatus Then
            Dim tmpDeviceFoundString As String
            '-------------------------- E95 - Find End Device --------------------------
            RequestPending = False
            ' Clearing RequestPending and setting FirstTimeDataReady prepare the post-connect step
            ' in Remote_Connect, which checks the flag after this routine returns.
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            '-------------------------- Get Device ------------------------------------
            tmpDeviceFoundString = FindDevice()

            ' InStr returns the 1-based position or 0, and a non-zero position is treated as True,
            ' so any label containing DK70 counts as a match.
            If InStr(tmpDeviceFoundString, "DK70") Then
                SetMainFrmBtn()
                ' On success the BtMdTlStrpMnItm menu item is disabled; status image index 1 is
                ' shared with the SCADA path, while USB uses 2 and serial 0.
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)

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
    ''' Follows exactly the same steps and status image as the TCP path.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()

        If MBVariable.ConnectStatus Then
            Dim tmpDeviceFoundString As String
            '-------------------------- E95 - Find End Device --------------------------
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            '-------------------------- Get Device ------------------------------------
            tmpDeviceFoundString = FindDevice()

            If InStr(tmpDeviceFoundString, "DK70") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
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
    ''' Same as the TCP path apart from status image 2. At the end the BtMdTlStrpMnItm menu item is
    ''' re-enabled whatever the outcome, overriding the disable done on success and by
    ''' ClrMainFrmBtn.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        If MBVariable.ConnectStatus Then
            Dim tmpDeviceFoundString As String
            '-------------------------- E95 - Find End Device --------------------------
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            '-------------------------- Get Device ------------------------------------
            tmpDeviceFoundString = FindDevice()

            If InStr(tmpDeviceFoundString, "DK70") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2)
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
    ''' Unlike the other paths, the pending and first-time flags are reset before ConnectStatus is
    ''' checked, so Remote_Connect sees FirstTimeDataReady as True even when not connected. The menu
    ''' item is not touched on success.
    ''' </summary>
    Private Sub Remote_Serial_Connect()

        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus Then

            Dim tmpDeviceFoundString As String
            '-------------------------- Find Device -----------------------------------
            tmpDeviceFoundString = FindDevice()

            If InStr(tmpDeviceFoundString, "DK70") Then
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)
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
    ''' Reading is always enabled. Writing, including the RTC button in GrpBx_Module_Time_RTC on
    ''' Tbp_Controls_Module, is enabled only when DeviceIsWriteable is set. Nothing is disabled
    ''' here, so an earlier enabled state remains when the device is not writable.
    ''' </summary>
    Private Sub SetMainFrmBtn()

        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True

        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
            FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End If

    End Sub

    ''' <summary>
    ''' Puts the form into its disconnected state: transfer buttons and the RTC button off,
    ''' simulation disabled, and the three status images reset to the first LED image.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        BtMdTlStrpMnItm.Enabled = False
        MBVariable.SimButEnb = False

        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)

    End Sub

    Public Sub Form_StopPollTimer()
        ' Stops the polling timer only if it is running; calling it when the timer is already
        ' stopped does nothing.
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

#End Region

#Region " --- * --- Communication Functions --- Communication Functions --- * --- "

    '------------------------------------------------------------------
    '--- Function: Read From Device
    '------------------------------------------------------------------
    Private Sub ReadFromDevice()

        ' The left tab and all read/write buttons stay disabled for the whole transfer so no
        ' second transfer can start. They are re-enabled whether or not the unlock or the read
        ' succeeds.
        Main_TabLeft.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        Dim Temp As Integer = UnLockDevCnfgRdPassWord()

        If Temp = 1 Then
            ' The read buffer is zeroed first so that values from an earlier transfer are not left
            ' in it for conversion.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)    ' --- MBVariable.RegisterCounter




            ' Requests 64 holding registers starting at address 0, and the progress bar is started
            ' with the same counts.
            SetMBVars(0, 64, 32)
            SetPrgrssBrVal(True, 64, 32, 1, 0)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False

            '------------------------------------------------------------------
            '--- Poll Holding Register: 0 -> 64 Register 0 -> 31
            '------------------------------------------------------------------

            Temp = Glb_ReadHoldingRegister()

            If Temp = 1 Then


                TlStrp_ReadState.Text = "Read Successfull"
                ParameterRead = True

                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)

                ' The register buffer is converted before any control is updated from the result.
                ' The controls are refreshed only when a tab other than the first is selected.
                ConvertParametersToByte()

                '-------------------------------------------------
                If Main_TabLeft.SelectedIndex <> 0 Then UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            Else
                TlStrp_ReadState.Text = "Read Fail"
                If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If

        End If

        Main_TabLeft.Enabled = True


        ' ParameterRead is only ever set True here, so after a failed unlock or read it keeps the
        ' value an earlier read left, and writing stays available after an earlier success.
        If ParameterRead Then Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible) Else Set_ReadWriteButtons(ReadWriteButtonsState.ReadAvaible)

    End Sub


    '------------------------------------------------------------------
    '--- Function: Write To Device
    '------------------------------------------------------------------
    Private Sub WriteToDevice()

        ' Takes values from the controls, converts them and writes 64 registers starting at
        ' address 128. Unlike the reads and the RTC write, no unlock step precedes this write.
        Main_TabLeft.Enabled = False

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ' Order matters: the controls are read back into the parameter data before
        ' ConvertParametersToInt runs on it, or stale values would be written.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)

        ConvertParametersToInt()

        SetMBVars(128, 64, 30)
        SetPrgrssBrVal(True, 64, 30, 1, 0)

        TlStrp_ReadState.Text = "Write Started"
        ReadSequenceSuccesfullyDone = False

        Dim Temp As Integer = Glb_WriteMultiRegister()

        If Temp = 1 Then

            TlStrp_ReadState.Text = "Write Successfull"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        Else
            TlStrp_ReadState.Text = "Write Fail"
            If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
        End If

        Main_TabLeft.Enabled = True

        ' The buttons are restored to all-available after a failed write too, so the write can be
        ' retried.
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

    ''' <summary>
    ''' Unlocks, converts SetRTCtoDevice and writes seven registers from 8192, the same address the
    ''' unlock writes its single value to. The conversion runs even when the unlock fails, but the
    ''' write happens only on 1. Exceptions are swallowed, and because the re-enable lines sit after
    ''' the Try block, the tab and buttons come back in every case.
    ''' </summary>
    Private Sub WriteRTCtoDevice()

        Try

            Main_TabLeft.Enabled = False

            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)


            Dim temp1 As Integer

            temp1 = UnLockDevCnfgRdPassWord()

            ConvBytesToInt(SetRTCtoDevice)
            If temp1 = 1 Then
                SetMBVars(8192, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)

                TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False

                temp1 = Glb_WriteMultiRegister()

                If temp1 = 1 Then

                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Not Me.IsDisposed Then SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_411/WriteRTCtoDevice() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Main_TabLeft.Enabled = True

        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

    ''' <summary>
    ''' After the unlock, reads 30 holding registers starting at 23475. The result goes through
    ''' ConvertParametersToByte_2 and UpdateParametersGUIObjects_2 instead of the routines
    ''' ReadFromDevice uses. As in the other transfers, the UI is re-enabled after the Try block
    ''' whatever happens.
    ''' </summary>
    Private Sub ReadUniqIDFromDevice()

        Try

            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            Dim RES As Integer = UnLockDevCnfgRdPassWord()


            If RES = 1 Then

                Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)      ' --- MBVariable.RegisterCounter




                '------------------------------------------
                '--- Read Holding Register 23475, Length 30 ---
                '------------------------------------------
                SetMBVars(23475, 30, 1)
                SetPrgrssBrVal(True, 30, 1, 1, 0)
                TlStrp_ReadState.Text = "Reading Unique ID"
                ReadSequenceSuccesfullyDone = False

                RES = Glb_ReadHoldingRegister()

                If RES = 1 Then


                    TlStrp_ReadState.Text = "Read Successfull"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                    '-----------------------------------
                    ConvertParametersToByte_2()
                    UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)
                Else
                    TlStrp_ReadState.Text = "Read Fail"
                    SetPrgrssBrVal(False, 64, 32, 1, 0)

                End If

            End If

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_411/ReadUniqIDFromDevice() -->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

        Main_TabLeft.Enabled = True

        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

    End Sub

#End Region

#Region "-- Load Parameter From Buffer --  Load Parameter From Buffer --  Load Parameter From Buffer -- "


    ''' <summary>
    ''' Maps current-transformer ratio values between the form and the device and passes every other
    ''' control and value through unchanged. On Read, multiplier code 0 becomes 5 and 1 stays 1; the
    ''' raw code goes to CurrentTrfRatioMul and the mapped value to CurrenTrfRaioMulLast. The ratio
    ''' is then scaled by that stored code, so the multiplier control must be handled before the
    ''' ratio control in the same pass. Write reverses both mappings.
    ''' </summary>
    Private Function FixInconsistentCC3Params(ByVal ctrl As Control, ByVal val As Integer, ByVal op As ParameterReadWriteOperation) As Integer

        ' Default result: the input value, returned for any control or value not matched below.
        FixInconsistentCC3Params = val

        Select Case op

            Case ParameterReadWriteOperation.Read

                If TypeOf ctrl Is DK_MultiControls.DK_ComboControl3 Then

                    If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then

                        Dim tmpCC3 As DK_MultiControls.DK_ComboControl3 = ctrl

                        If val = 0 Then FixInconsistentCC3Params = 5
                        If val = 1 Then FixInconsistentCC3Params = 1

                        ' The raw code is stored, not the mapped value, which is why the ratio
                        ' branches accept either 0 or 5 as times five.
                        CurrentTrfRatioMul = val
                        CurrenTrfRaioMulLast = FixInconsistentCC3Params

                    ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then

                        Dim tmpCC3 As DK_MultiControls.DK_ComboControl3 = ctrl

                        If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then

                            ' The read value is saved and put back around UpdateAll so the control
                            ' keeps the device value after its step is changed to 5.
                            Dim tmpReadValue As Integer = tmpCC3.ReadValue
                            tmpCC3.IncrementValue = 5.0
                            tmpCC3.TrcBarTick = 5
                            tmpCC3.UpdateAll()
                            tmpCC3.ReadValue = tmpReadValue

                            ' Example: a device ratio of 20 with multiplier code 0 is shown as
                            ' 100.
                            FixInconsistentCC3Params = val * 5

                        ElseIf CurrentTrfRatioMul = 1 Then

                            Dim tmpReadValue As Integer = tmpCC3.ReadValue
                            tmpCC3.IncrementValue = 1.0
                            tmpCC3.TrcBarTick = 1
                            tmpCC3.UpdateAll()
                            tmpCC3.ReadValue = tmpReadValue

                        End If

                    End If
                End If

            Case ParameterReadWriteOperation.Write

                ' The Write branch matches on the name alone, without the type check used when
                ' reading.
                If ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then

                    ' A shown 5, or a raw 0, goes back to the device as code 0 and 1 as code 1;
                    ' any other value passes through.
                    If val = 5 Or val = 0 Then FixInconsistentCC3Params = 0
                    If val = 1 Then FixInconsistentCC3Params = 1

                ElseIf ctrl.Name = "CBK_Cntrl_CurrentTrf.Ratio" Then

                    If CurrentTrfRatioMul = 0 Or CurrentTrfRatioMul = 5 Then

                        ' Example: 100 becomes 20. The division yields a Double that is converted
                        ' to Integer on return with round-half-to-even, so 12 becomes 2 (2.4) and
                        ' 13 becomes 3 (2.6).
                        FixInconsistentCC3Params = val / 5.0

                    ElseIf CurrentTrfRatioMul = 1 Then

                        FixInconsistentCC3Params = val

                    End If

                End If

        End Select

    End Function

    ''' <summary>
    ''' For each table row whose column 7 matches the control name, decodes the 16-bit value at the
    ''' byte offset in column 1 and gives it to the controller. When the controller reports a
    ''' selected string, it also copies that 22-character string from the parameter's address. The
    ''' implicit cast throws if the control is of another type.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)

        Dim DK_InputC As DK_MultiControls.DK_InputController411 = control

        For Each tmpRow As DataRow In DT_ParameterControls.Rows

            If tmpRow(7) = control.Name Then

                ' Column 0 holds comma-separated fields, and the second one names the parameter; a
                ' cell without a comma makes Params(1) throw.
                Dim Params As String() = tmpRow(0).ToString.Split(CChar(","))
                Dim bindex As Integer = CType(tmpRow(1), Integer)
                '==============================================================================================================
                '--- Find Parameter Address
                '==============================================================================================================
                Dim fIndex As Integer = GetParameterAddress(Params(1))
                '==============================================================================================================
                '--- ( (Byte) << 8) ) OR (Byte)
                '--- *** B0, B1 = B[0], B[1] *** First Read Byte *** B1, B0 = B[1], B[0] ***
                '==============================================================================================================
                Dim Val1 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(bindex))
                Dim Val2 As UInt16 = (Convert.ToUInt16(DK411_ConfigBuffer(bindex + 1)) << 8)
                ' Bytes are little-endian, low byte at bindex and high byte at bindex+1, so 0x34
                ' then 0x12 give 0x1234.
                Dim Val3 As UInt16 = Val1 Or Val2
                DK_InputC.ReadParamterConfigValue = Val3

                '==============================================================================================================
                '--- Only 0 to 127 String lenght allowed here for multiplication with 22 ( String size ) 
                '==============================================================================================================
                Dim SIndex As Integer = DK_InputC.IsInputStringSelected

                If SIndex > -1 Then

                    ' Strings lie back to back, 22 bytes each, from the parameter's address, so
                    ' index 2 starts 44 bytes in.
                    fIndex += (SIndex * 22)

                    Dim Resp(21) As Char
                    For Cntr As Integer = 0 To 21
                        ' Each byte becomes one character through ChrW, covering codes 0 to 255;
                        ' no terminator is looked for, so all 22 are copied.
                        Resp(Cntr) = CChar(ChrW(DK411_ConfigBuffer(fIndex + Cntr)))
                    Next
                    DK_InputC.GetUserString = Resp
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same decoding as LoadParameterFromBuffer_IC, but for the DK70 input controller. The string
    ''' is 18 characters read from the parameter's address itself, with no offset by the selected
    ''' index, and the control is refreshed after each matching row.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_ICDK70(ByVal control As Control)

        Dim DK_InputC As DK_MultiControls.DK_InputControllerDK70 = control

        For Each tmpRow As DataRow In DT_ParameterControls.Rows

            If tmpRow(7) = control.Name Then

                Dim Params As String() = tmpRow(0).ToString.Split(CChar(","))
                Dim bindex As Integer = CType(tmpRow(1), Integer)
                '==============================================================================================================
                '--- Find Parameter Address
                '==============================================================================================================
                Dim fIndex As Integer = GetParameterAddress(Params(1))
                '==============================================================================================================
                '--- ( (Byte) << 8) ) OR (Byte)
                '--- *** B0, B1 = B[0], B[1] *** First Read Byte *** B1, B0 = B[1], B[0] ***
                '==============================================================================================================
                Dim Val1 As UInt16 = Convert.ToUInt16(DK411_ConfigBuffer(bindex))
                Dim Val2 As UInt16 = (Convert.ToUInt16(DK411_ConfigBuffer(bindex + 1)) << 8)
                Dim Val3 As UInt16 = Val1 Or Val2
                DK_InputC.ReadParamterConfigValue = Val3

                Dim SIndex As Integer = DK_InputC.IsInputStringSelected

                If SIndex > -1 Then

                    ' Resp(17) declares indices 0 to 17, which gives 18 characters, and the loop
                    ' bound follows the array length.
                    Dim Resp(17) As Char
                    For Cntr As Integer = 0 To Resp.Length - 1
                        Resp(Cntr) = CChar(ChrW(DK411_ConfigBuffer(fIndex + Cntr)))
                    Next
                    DK_InputC.GetUserString = Resp
                End If
                DK_InputC.Refresh()
            End If

        Next

    End Sub


#End Region

End Class
End Namespace
