' Builds the form's parameter editors from table rows and handles connecting to the device,
' identifying it, and reading or writing its configuration. Each Create_..._FirstTime function
' copies fixed column positions of one DataRow into a new custom control and returns it. Name
' comes from column 7 and position from columns 14 and 15. Remote_Connect picks a per-connection
' routine, which calls FindDevice and then enables or clears the main buttons from the
' identification string. ReadFromDevice and WriteToDevice first call UnLockDevCnfgRdPassWord, and
' every request goes through the shared register variables and buffers set by SetMBVars.
Imports System.Globalization
Imports System.ComponentModel
Imports System.Windows
Imports System.Math
Imports System.Threading

Namespace D9001D
    Partial Public Class frmGlobalMain_408
        Inherits System.Windows.Forms.Form

#Region " Variables "

#End Region
        ''' <summary>
        ''' Builds an analog combo editor from one row. Column 4 is the parameter name, 5 the unit,
        ''' 8 and 9 the limits, 10 the default, 11 the divide ratio and 12 the increment.
        ''' </summary>
        Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim AnalogParameter As New DK_MultiControls.DK_ComboControl
            Try
                With AnalogParameter
                    .Name = tmpRow(7)
                    .ParameterUnit = tmpRow(5)
                    ' A stored unit text of "Cent" is shown as the degree-Celsius sign. Any other
                    ' unit is kept as stored.
                    If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
                    .ParameterName = tmpRow(4)
                    ' In this creator both branches copy column 8 as stored, so the signedness in
                    ' column 3 does not change the low limit here.
                    If (tmpRow(3) = "UNSIGNED") Then
                        .LowLimit = tmpRow(8)
                    Else
                        .LowLimit = tmpRow(8)
                    End If
                    .HighLimit = tmpRow(9)
                    .DefaultValue = tmpRow(10)
                    ' The ratio is parsed as Double first so a decimal text is accepted. CInt then
                    ' rounds half to even, so "2.5" gives 2 and "3.5" gives 4.
                    .DivideRatio = CInt(CDbl(tmpRow(11)))
                    .IncrementValue = tmpRow(12)
                    .BackColor = Color.White
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    ' UpdateAll runs after every property is set, so the control refreshes from
                    ' the complete set of values.
                    .UpdateAll()
                End With
            Catch ex As Exception
                If Not True Then
                    MessageBox.Show("frmGlobalMain_408/Create_ComboControl_FirstTime()" & vbNewLine & AnalogParameter.ParameterName & vbTab & AnalogParameter.Name & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            ' If any assignment threw, the exception is swallowed and the control is returned with
            ' only the properties set before the failure.
            Return AnalogParameter
        End Function
        ''' <summary>
        ''' Builds the alarm combo editor from the same column layout as the analog combo. It
        ''' applies the same unit substitution.
        ''' </summary>
        Private Function Create_CmbControlD410Alarms_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim AnalogParameter As New DK_MultiControls.DK_CmbControlD410Alarms
            Try
                With AnalogParameter
                    .Name = tmpRow(7)
                    .ParameterUnit = tmpRow(5)
                    If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
                    .ParameterName = tmpRow(4)
                    If (tmpRow(3) = "UNSIGNED") Then
                        .LowLimit = tmpRow(8)
                    Else
                        ' The subtraction is done in Long. A stored value of 65535 gives 0, a
                        ' larger value gives its distance above 65535, and a smaller value gives
                        ' a negative limit.
                        .LowLimit = CLng(tmpRow(8)) - 65535L
                    End If

                    .HighLimit = tmpRow(9)
                    .DefaultValue = tmpRow(10)
                    .DivideRatio = CInt(CDbl(tmpRow(11)))
                    ' The increment is converted with CInt, so a decimal text in column 12 is
                    ' rounded to a whole number.
                    .IncrementValue = CInt(tmpRow(12))
                    .BackColor = Color.White
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .UpdateAll()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_408/Create_CmbControlD410Alarms_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return AnalogParameter
        End Function
        ''' <summary>
        ''' Builds a numeric up-down editor from the analog column layout. It does not replace
        ''' "Cent" in the unit text.
        ''' </summary>
        Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim AnalogParameter As New DK_MultiControls.DK_NumericUpDown
            Try
                With AnalogParameter
                    .Name = tmpRow(7)
                    .ParameterUnit = tmpRow(5)
                    .ParameterName = tmpRow(4)
                    If (tmpRow(3) = "UNSIGNED") Then
                        .LowLimit = tmpRow(8)
                    Else
                        ' Same Long subtraction as the alarm control. A stored value below 65535
                        ' gives a negative limit.
                        .LowLimit = CLng(tmpRow(8)) - 65535L
                    End If

                    .HighLimit = tmpRow(9)
                    .DefaultValue = tmpRow(10)
                    .DivideRatio = CInt(CDbl(tmpRow(11)))
                    .IncrementValue = CInt(tmpRow(12))
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .BackColor = Color.White
                    ' This control is refreshed with UpdateControl, not UpdateAll, after its
                    ' properties are set.
                    .UpdateControl()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_408/Create_NumericControl_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return AnalogParameter
        End Function
        ''' <summary>
        ''' Builds a drop-down list editor. Its items come from column 18.
        ''' </summary>
        Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim ColorList() As String
            Dim DigitalParameter As New DK_MultiControls.DK_ComboBox
            Try
                ' Column 18 is split on commas, so "A,B,C" gives three items in that order. No
                ' trimming is done, so spaces after commas stay in the items.
                ColorList = tmpRow(18).ToString.Split(",")
                With DigitalParameter
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .UpdateList = ColorList
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .BackColor = Color.White
                    .UpdateAll()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_408/Create_ComboBoxControl_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return DigitalParameter
        End Function
        ''' <summary>
        ''' Builds a check box editor. Only the name, label and position are taken from the row.
        ''' </summary>
        Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim DigitalParameter As New DK_MultiControls.DK_CheckBox
            Try
                With DigitalParameter
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .BackColor = Color.White
                    .UpdateAll()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain/Create_CheckBoxControl_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return DigitalParameter
        End Function
        ''' <summary>
        ''' Builds a masked text editor. Its input mask is taken from column 18 before UpdateControl
        ''' runs.
        ''' </summary>
        Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim DigitalParameter As New DK_MultiControls.DK_MaskedBoxControl
            Try
                With DigitalParameter
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .ChangeMask = tmpRow(18)
                    .BackColor = Color.White
                    .UpdateControl()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_408/Create_MaskedControl_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return DigitalParameter
        End Function
        ''' <summary>
        ''' Builds an IP address editor. It is initialised from the text in column 18 and then
        ''' refreshed with UpdateAll.
        ''' </summary>
        Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim AnalogParameter As New DK_MultiControls.DK_IPSelectControl
            Try
                With AnalogParameter
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .IPasString = tmpRow(18)
                    .BackColor = Color.White
                    .UpdateAll()
                End With
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_408/Create_IPSelectControl_FirstTime()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return AnalogParameter
        End Function
        ''' <summary>
        ''' Builds the analog output editor. Each setting list comes from its own column, 18 to 24,
        ''' as parallel string arrays.
        ''' </summary>
        Private Function Create_OutputControl_FirstTime(ByVal tmpRow As DataRow) As Control
            Dim OutputControl As New DK_MultiControls.DK_AnalogOutputs_DK410
            Dim OutputFunctionNames() As String
            Dim MinOutputList() As String
            Dim MaxOutputList() As String
            Dim IncrementValueList() As String
            Dim UnitList() As String
            Dim NoOfDecimalPlaceList() As String
            Dim NoOfFunctionsList() As String
            Try

                OutputFunctionNames = tmpRow(18).ToString.Split(",")
                MinOutputList = tmpRow(19).ToString.Split(",")
                MaxOutputList = tmpRow(20).ToString.Split(",")
                ' The increment list is split on semicolons while every other list is split on
                ' commas. A value such as "0.1;1" therefore gives two entries, and commas inside
                ' it stay part of an entry.
                IncrementValueList = tmpRow(21).ToString.Split(";")
                UnitList = tmpRow(22).ToString.Split(",")
                NoOfDecimalPlaceList = tmpRow(23).ToString.Split(",")
                NoOfFunctionsList = tmpRow(24).ToString.Split(",")

                With OutputControl
                    .Name = tmpRow(7)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    ' For this control column 5 holds the output number, not a unit as in the
                    ' analog creators.
                    .GetSetOutputNo = tmpRow(5)
                    .GetSetOutputFunctions = OutputFunctionNames
                    .GetSetMinList = MinOutputList
                    .GetSetMaxList = MaxOutputList
                    .GetSetIncrementList = IncrementValueList
                    .GetSetUnitList = UnitList
                    .GetSetDecimalPlaceList = NoOfDecimalPlaceList
                    ' No UpdateAll or BackColor call follows, so the control is returned with just
                    ' these lists and its position.
                    .GetSetFnctIndexList = NoOfFunctionsList

                End With

            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_410/Create_OutputControl_FirstTime() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try
            Return OutputControl
        End Function

#Region " Communications and Logos "

        ''' <summary>
        ''' Opens the device configuration for access before a read or write. It returns 1 when the
        ''' single-register write reports 1 and 0 otherwise, including when an exception is caught.
        ''' </summary>
        Private Function UnLockDevCnfgRdPassWord() As Byte
            Dim RetVal As Byte
            Dim MB_Return As Byte
            Try
                MB_Return = 0
                ' The register address must be placed in the shared variable before SetMBVars and
                ' the write call, because Glb_WriteSingleRegister takes its request from these
                ' shared values.
                MBRegisterDataVar = 3282 ''Device Configuration Unlock Address
                SetMBVars(16384, 1, 1)
                MB_Return = Glb_WriteSingleRegister()
                ' The 100 ms pause always happens after the write, before the result is checked
                ' and before the caller sends its next request.
                System.Threading.Thread.Sleep(100)

                If (MB_Return = 1) Then
                    RetVal = 1
                Else
                    RetVal = 0
                End If
            Catch ex As Exception
                If (False) Then
                    MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
                RetVal = 0
            End Try
            UnLockDevCnfgRdPassWord = RetVal
        End Function

        ''' <summary>
        ''' Reads three registers starting at &amp;H52CA into MBRdRegBuf. It keeps them in
        ''' DevTypInfo and builds the identification text shown in the status label.
        ''' </summary>
        Public Function FindDevice() As String
            Dim RetVal As String
            Dim devVer As Double
            Dim tmpDouble As Double
            Try
                RetVal = ""
                SetMBVars(&H52CA, 3, 1)
                If (Glb_ReadHoldingRegister() = 1) Then
                    Try
                        DevTypInfo(0) = MBRdRegBuf(0) ' Device ID
                        DevTypInfo(1) = MBRdRegBuf(1) ' SW Ver
                        DevTypInfo(2) = MBRdRegBuf(2) ' HW Ver

                        ' The ID is written as four upper-case hex digits, so a register value of
                        ' 255 gives "00FF".
                        RetVal = "Device ID: " & MBRdRegBuf(0).ToString("X4") ' Device ID

                        ' The hardware value is printed unscaled with one decimal, so 3 gives
                        ' "3.0". The invariant culture keeps the dot separator on every system
                        ' locale.
                        RetVal += " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", CultureInfo.InvariantCulture)

                        tmpDouble = MBRdRegBuf(1)
                        ' The software value is stored in tenths. A register value of 23 is
                        ' divided as a Double to 2.3 and shown as "2.3".
                        devVer = tmpDouble / 10
                        RetVal += " - SW Ver: " & devVer.ToString("0.0", CultureInfo.InvariantCulture)

                    Catch ex As Exception
                        ' A failure while formatting the buffer is reported the same way as a
                        ' failed read. Callers then see "Device Not Found" in both cases.
                        RetVal = "Device Not Found"
                    End Try
                Else
                    RetVal = "Device Not Found"
                End If
                TlStrpLbl1_DeviceID.Text = RetVal
                FindDevice = RetVal
            Catch ex As Exception
                If (False) Then
                    MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                End If
                ' When an exception reaches this handler the function returns an empty string. The
                ' label may then still show its earlier text.
                FindDevice = ""
            End Try
        End Function

#End Region

#Region "Remote Connection Modules"
        ''' <summary>
        ''' Dispatches to the routine for the current connection type. A type not listed here runs
        ''' no connect routine but still reaches the button check below.
        ''' </summary>
        Public Sub Remote_Connect()
            Select Case ConnectionDataPack.ConnectionType
                Case ConnectionTypes.TCPIP
                    Remote_TCP_Connect()
                Case ConnectionTypes.USB
                    Remote_USB_Connect()
                Case ConnectionTypes.SCADA
                    Remote_SCADA_Connect()
                Case ConnectionTypes.SERIAL
                    Remote_Serial_Connect()
            End Select
            ' Each connect routine sets FirstTimeDataReady when the connection is up. Clearing it
            ' here means the read buttons are enabled this way only once per connect.
            If (ConnectStatus And ConnectionDataPack.CancelMonitoring) Then
                If (FirstTimeDataReady = True) Then
                    Btn_RdFrmDev.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                    FirstTimeDataReady = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' On a live TCP connection it resets the pending-request flag and copies the
        ''' cancel-monitoring setting before identifying the device.
        ''' </summary>
        Private Sub Remote_TCP_Connect()
            Dim DevStr As String
            If (ConnectStatus = True) Then
                RequestPending = False
                FirstTimeDataReady = True
                bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
                DevStr = FindDevice()
                ' InStr returns 0 when "D408" or "D350" is absent. Both "Device Not Found" and "" fail this
                ' test, so only a successful identification enables the buttons.
                If (InStr(DevStr, "D408") <> 0) Or (InStr(DevStr, "D350") <> 0) Then
                    ' Only a device string containing either identifier enables the main buttons.
                    ' It also disables BtMdTlStrpMnItm and shows connection image 1.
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
        ''' Follows the same steps as the TCP routine, including connection image 1 on success.
        ''' </summary>
        Private Sub Remote_SCADA_Connect()
            Dim DevStr As String
            If (ConnectStatus = True) Then
                RequestPending = False
                FirstTimeDataReady = True
                bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
                DevStr = FindDevice()
                ' "Device Not Found" and an empty string contain neither identifier, so both clear
                ' the buttons.
                If (InStr(DevStr, "D408") <> 0) Or (InStr(DevStr, "D350") <> 0) Then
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
        ''' Follows the same steps as the TCP routine but shows connection image 2 on success.
        ''' </summary>
        Private Sub Remote_USB_Connect()

            Dim DevStr As String
            If (ConnectStatus = True) Then
                RequestPending = False
                FirstTimeDataReady = True
                bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
                DevStr = FindDevice()
                If (InStr(DevStr, "D408") <> 0) Or (InStr(DevStr, "D350") <> 0) Then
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
            ' This runs on every path, so BtMdTlStrpMnItm ends enabled after a USB connect even
            ' when the buttons were cleared above.
            BtMdTlStrpMnItm.Enabled = True
        End Sub
        ''' <summary>
        ''' Unlike the other routines, this one resets the request flags and copies the cancel
        ''' setting before checking ConnectStatus, so they change even when not connected.
        ''' </summary>
        Private Sub Remote_Serial_Connect()
            Dim DevStr As String
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            If (ConnectStatus = True) Then
                DevStr = FindDevice()
                If (InStr(DevStr, "D408") <> 0) Or (InStr(DevStr, "D350") <> 0) Then
                    SetMainFrmBtn()
                    ' On success this routine shows connection image 0 and leaves BtMdTlStrpMnItm
                    ' as it was.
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
        ''' Enables reading and the event log. The write button is enabled only for a writeable
        ''' device and is never disabled here.
        ''' </summary>
        Private Sub SetMainFrmBtn()
            Btn_RdFrmDev.Enabled = True
            Btn_ReadEventLogFromDevice.Enabled = True
            If (DeviceIsWriteable = True) Then
                Btn_WrToDev.Enabled = True
            End If
        End Sub
        ''' <summary>
        ''' Disables read, write and BtMdTlStrpMnItm, clears SimButEnb and sets all three status
        ''' LEDs to image 0. The event log button is left as it was.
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
#End Region

#Region " Form Functions "

        ''' <summary>Stops the polling timer so that the form can be unloaded</summary>
        Public Sub Form_StopPollTimer()
            If PollingTimer.Enabled = True Then
                PollingTimer.Stop()
                PollingTimer.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' Reads the configuration block after unlocking it. The tab and buttons are disabled for
        ''' the duration and re-enabled on every path, including a failed unlock and a caught
        ''' exception.
        ''' </summary>
        Private Sub ReadFromDevice()
            Dim MB_Return As Integer
            Try
                Main_TabLeft.Enabled = False
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                MB_Return = UnLockDevCnfgRdPassWord()
                If (MB_Return = 1) Then
                    ' The receive buffer is zeroed first, so a failed or short read cannot leave
                    ' values from an earlier read in it.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                    SetMBVars(32, 60, 8)    ' 32  60  8
                    SetPrgrssBrVal(True, 60, 8, 1, 0)
                    TlStrp_ReadState.Text = "Read Started"
                    ReadSequenceSuccesfullyDone = False
                    MB_Return = Glb_ReadHoldingRegister()
                    If (MB_Return = 1) Then
                        TlStrp_ReadState.Text = "Read Successfull"
                        If (Not Me.IsDisposed) Then
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                        End If
                        ConvertParametersToByte()

                        ' The ratios come from byte pairs 138-139 and 140-141 of the config
                        ' buffer. That buffer is read only after ConvertParametersToByte has run.
                        CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(138), DK124_ConfigBuffer(139))
                        VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(140), DK124_ConfigBuffer(141))
                        ' With a voltage ratio of 10 and a current ratio of 50 the product is 500,
                        ' and dividing by 10 gives 50.
                        ActRatio = (VoltTrfRatio * CurrTrfRatio) / 10

                        ' The parameter controls are refreshed only when a tab other than the
                        ' first is selected.
                        If (Main_TabLeft.SelectedIndex <> 0) Then
                            UpdateIOList()
                            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                        End If
                        ' ParameterRead is set only after a successful read. A failed read leaves
                        ' it unchanged.
                        ParameterRead = True
                    Else
                        TlStrp_ReadState.Text = "Read Fail"
                        If (Not Me.IsDisposed) Then
                            SetPrgrssBrVal(False, 64, 32, 1, 0)
                        End If
                    End If
                End If
                Main_TabLeft.Enabled = True
                Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
            Catch ex As Exception
                If (False) Then
                    MessageBox.Show("frmGlobalMain_410/ReadFromDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                TlStrp_ReadState.Text = "Read Fail"
                Main_TabLeft.Enabled = True
                Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
            End Try
        End Sub

        ''' <summary>
        ''' Collects the edited values from the controls and writes them to the same register block
        ''' the read uses, after unlocking.
        ''' </summary>
        Private Sub WriteToDevice()
            Dim MB_Return As Integer

            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            MB_Return = UnLockDevCnfgRdPassWord()

            ' The control values are gathered and converted even when the unlock returned 0. Only
            ' the register write itself is skipped in that case.
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
            ConvertParametersToInt()

            If (MB_Return = 1) Then
                SetMBVars(32, 60, 8)    ' 32  60  8

                SetPrgrssBrVal(True, 60, 8, 1, 0)
                TlStrp_ReadState.Text = "Write Started"
                ReadSequenceSuccesfullyDone = False
                ' The block written is the one set up by the preceding SetMBVars call.
                MB_Return = Glb_WriteMultiRegister()

                If (MB_Return = 1) Then
                    TlStrp_ReadState.Text = "Write Successfull"
                    If (Not Me.IsDisposed) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    TlStrp_ReadState.Text = "Write Fail"
                    If (Not Me.IsDisposed) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If
            End If
            Main_TabLeft.Enabled = True
            ' The five-second pause blocks the calling thread, so the read and write buttons stay
            ' disabled until it ends even though the tab is already enabled.
            System.Threading.Thread.Sleep(5000)
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        End Sub

#End Region

    End Class
End Namespace
