' Builds the Windows Forms parameter controls from configuration rows, connects to the device and
' reads and writes its register blocks. The Create_*_FirstTime builders each take a DataRow and
' read fixed columns: 4 is the parameter name, 7 the control name, 14 and 15 the position, and 18
' a list, mask or IP text. The builders then call the control's own refresh before returning it.
' Remote_Connect sends the chosen link type to one connect helper, and each helper calls
' FindDevice before SetMainFrmBtn or ClrMainFrmBtn sets the buttons. The read and write routines
' share the MBVariable buffers and registers, so SetMBVars must be called before each Glb_
' transfer.
Imports System.Threading
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a combo control from a row: column 8 is the low limit, 9 the high limit, 10 the
    ''' default, 11 the divide ratio and 12 the increment.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_ComboControl()
        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterUnit = tmpRow(5)
        PanelContrTemp.ParameterName = tmpRow(4)
        If tmpRow(3) = "UNSIGNED" Then
            PanelContrTemp.LowLimit = tmpRow(8)
        Else
            ' A signed row holding 65000 gives a low limit of -535; the Long arithmetic keeps the
            ' subtraction from overflowing.
            PanelContrTemp.LowLimit = CLng(tmpRow(8)) - 65535L
        End If
        PanelContrTemp.HighLimit = tmpRow(9)
        PanelContrTemp.DefaultValue = tmpRow(10)
        ' Converting through Double first lets decimal text such as "10.0" pass; CInt then rounds
        ' half to even, so 2.5 becomes 2.
        PanelContrTemp.DivideRatio = CInt(CDbl(tmpRow(11)))
        PanelContrTemp.IncrementValue = Convert.ToDouble(tmpRow(12))
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.UpdateAll()

        Return PanelContrTemp
    End Function
    ''' <summary>
    ''' Same as the plain combo builder, plus three extra columns: 19 is the factor, and 20 and 21
    ''' are the up-down limits.
    ''' </summary>
    Private Function Create_ComboControl2_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_ComboControl2()
        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterUnit = tmpRow(5)
        PanelContrTemp.ParameterName = tmpRow(4)
        If tmpRow(3) = "UNSIGNED" Then
            PanelContrTemp.LowLimit = tmpRow(8)
        Else
            ' Signed rows store the low limit offset by 65535. A cell of 65600 gives 65, 65535
            ' gives 0, and a smaller cell gives a negative limit.
            PanelContrTemp.LowLimit = CLng(tmpRow(8)) - 65535L
        End If
        PanelContrTemp.HighLimit = tmpRow(9)
        PanelContrTemp.DefaultValue = tmpRow(10)
        PanelContrTemp.DivideRatio = CInt(CDbl(tmpRow(11)))
        PanelContrTemp.IncrementValue = Convert.ToDouble(tmpRow(12))
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.Factor = tmpRow(19)
        PanelContrTemp.LowLimitNumUpDwn = tmpRow(20)
        PanelContrTemp.HighLimitNumUpDwn = tmpRow(21)
        PanelContrTemp.UpdateAll()
        Return PanelContrTemp
    End Function
    ''' <summary>
    ''' The numeric up-down builder refreshes through UpdateControl, not UpdateAll. Its increment is
    ''' converted to an Integer, while the combo builders keep a Double.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim PanelContrTemp As New DK_MultiControls.DK_NumericUpDown()
        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterUnit = tmpRow(5)
        PanelContrTemp.ParameterName = tmpRow(4)
        If tmpRow(3) = "UNSIGNED" Then
            PanelContrTemp.LowLimit = tmpRow(8)
        Else
            PanelContrTemp.LowLimit = CLng(tmpRow(8)) - 65535L
        End If
        PanelContrTemp.HighLimit = tmpRow(9)
        PanelContrTemp.DefaultValue = tmpRow(10)
        PanelContrTemp.DivideRatio = CInt(CDbl(tmpRow(11)))
        ' CInt rounds a fractional increment, so a cell of 0.5 becomes 0 under half-to-even
        ' rounding.
        PanelContrTemp.IncrementValue = CInt(tmpRow(12))
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.BackColor = Color.White

        PanelContrTemp.UpdateControl()
        Return PanelContrTemp
    End Function
    ''' <summary>
    ''' Column 18 holds the list entries, separated by commas.
    ''' </summary>
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_ComboBox()
        Dim values As String = tmpRow(18).ToString()
        ' "A,B,C" gives three entries. An empty or DBNull cell gives one empty entry, since
        ' DBNull.ToString returns an empty string.
        Dim words As String() = values.Split(New Char() {","c})

        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterName = tmpRow(4)
        PanelContrTemp.UpdateList = words
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.UpdateAll()
        Return PanelContrTemp
    End Function

    ''' <summary>
    ''' The standard combo box is built the same way as the one above, but can also subscribe to a
    ''' selection event.
    ''' </summary>
    Private Function Create_CmbBox_Std_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_ComboBox_Std()
        Dim values As String = tmpRow(18).ToString()
        Dim words As String() = values.Split(New Char() {","c})

        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterName = tmpRow(4)
        PanelContrTemp.UpdateList = words
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.UpdateAll()
        ' Only the active parameter group box gets the selection handler, so changing the group
        ' runs paramGroupComboBoxChanged; other boxes of this type get no handler.
        If PanelContrTemp.Name = "CB_Cntrl_ActiveParamGroup" Then
            AddHandler PanelContrTemp.CmbBxSlctIdxChanged, AddressOf paramGroupComboBoxChanged
        End If
        Return PanelContrTemp

    End Function
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_CheckBox()
        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterName = tmpRow(4)
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.UpdateAll()
        Return PanelContrTemp
    End Function
    ''' <summary>
    ''' Plain buttons use column 4 as their caption. They start disabled, and every button built
    ''' here shares the SimButEnbBtn_Click handler.
    ''' </summary>
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New System.Windows.Forms.Button()
        With PanelContrTemp
            .Name = tmpRow(7)
            .Text = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .AutoSize = True
            .Enabled = False
        End With

        AddHandler PanelContrTemp.Click, AddressOf SimButEnbBtn_Click
        Return PanelContrTemp
    End Function
    ''' <summary>
    ''' Column 13 names the group the control sits in. Output and input label rows are only built
    ''' while their index is within the configured output or input count.
    ''' </summary>
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
        If InStr(tmpRow(13), "GrpBx_Output_Labels") Then
            ' Everything after the first 11 characters of column 0 is converted to Integer. For
            ' example, a 13-character value ending in "12" gives Index 12. A suffix that is not
            ' numeric throws here.
            Dim Index As Integer = tmpRow(0).ToString.Substring(11, tmpRow(0).ToString.Length - 11)
            If Index <= MBVariable.outputCount Then
                Dim PanelContrTemp As New DK_MultiControls.DK_MaskedBoxControl
                With PanelContrTemp
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .ChangeMask = tmpRow(18)
                    .BackColor = Color.White
                    .UpdateControl()
                End With
                Return PanelContrTemp
            Else
                ' A row beyond the configured output count yields Nothing, so no control exists
                ' for it.
                Return Nothing
            End If
        ElseIf InStr(tmpRow(13), "GrpBx_Input_Labels") Then
            ' Input rows cut 10 characters instead of 11 before reading the numeric suffix, and
            ' then check it against inputCount.
            Dim Index As Integer = tmpRow(0).ToString.Substring(10, tmpRow(0).ToString.Length - 10)
            If Index <= MBVariable.inputCount Then
                Dim PanelContrTemp As New DK_MultiControls.DK_MaskedBoxControl
                With PanelContrTemp
                    .Name = tmpRow(7)
                    .ParameterName = tmpRow(4)
                    .Left = tmpRow(14)
                    .Top = tmpRow(15)
                    .ChangeMask = tmpRow(18)
                    .BackColor = Color.White
                    .UpdateControl()
                End With
                Return PanelContrTemp
            Else
                Return Nothing
            End If
        Else
            ' Masked rows outside both label groups are always built, with no count check.
            Dim PanelContrTemp As New DK_MultiControls.DK_MaskedBoxControl
            With PanelContrTemp
                .Name = tmpRow(7)
                .ParameterName = tmpRow(4)
                .Left = tmpRow(14)
                .Top = tmpRow(15)
                .ChangeMask = tmpRow(18)
                .BackColor = Color.White
                .UpdateControl()
            End With
            Return PanelContrTemp
        End If

    End Function
    ''' <summary>
    ''' Column 18 gives the starting address text, which is set before the control refreshes.
    ''' </summary>
    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim PanelContrTemp As New DK_MultiControls.DK_IPSelectControl()
        PanelContrTemp.Name = tmpRow(7)
        PanelContrTemp.ParameterName = tmpRow(4)
        PanelContrTemp.Left = tmpRow(14)
        PanelContrTemp.Top = tmpRow(15)
        PanelContrTemp.IPasString = tmpRow(18)
        PanelContrTemp.BackColor = Color.White
        PanelContrTemp.UpdateAll()
        Return PanelContrTemp
    End Function

#Region "Comm Operations Functions"
    ''' <summary>
    ''' Writes one register holding 3282 and returns 1 only when the write reports 1. Any exception
    ''' returns 0. Both write paths need this result to be 1 before they transfer data.
    ''' </summary>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Dim tmpBool As Boolean
        Try
            Dim MBCnfg1Result As Byte = 0

            ' The data value must be stored before SetMBVars and the write call, because
            ' Glb_WriteSingleRegister takes it from MBVariable.
            MBVariable.MBRegisterDataVar = 3282
            MBVariable.SetMBVars(&H4000, 1, 1)
            MBCnfg1Result = MBVariable.Glb_WriteSingleRegister()
            ' This pause of 100 ms happens after every attempted write, before the result is
            ' checked, so even a failed unlock costs the delay.
            Thread.Sleep(100)
            If (MBCnfg1Result = 1) Then
                Return 1
            End If
            Return 0
        Catch ex As Exception
            tmpBool = False
            If tmpBool = True Then
                MsgBox("UnLockDevCnfgRdPassWord() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads three holding registers into DevTypInfo, builds a device text, shows it in the status
    ''' strip and returns it. A failed read or a conversion error yields "Device Not Found", and an
    ''' outer exception returns an empty string.
    ''' </summary>
    Public Function FindDevice() As String
        Try
            Dim Result As String = ""
            Dim tmpVersion As Double
            MBVariable.SetMBVars(20603, 3, 1)
            If MBVariable.Glb_ReadHoldingRegister = 1 Then
                Try
                    MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                    MBVariable.DevTypInfo(1) = MBVariable.MBRdRegBuf(1)
                    MBVariable.DevTypInfo(2) = MBVariable.MBRdRegBuf(2)
                    Result = "Device ID: DPR401"
                    ' The hardware register is formatted with one decimal, so a register of 3
                    ' shows as "3.0". Invariant culture keeps the point from becoming a comma.
                    Result += (" - HW Ver: " + MBVariable.MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture))
                    tmpVersion = MBVariable.MBRdRegBuf(2)
                    ' The software register is in tenths: a register of 23 gives 2.3, shown as
                    ' "2.3".
                    tmpVersion = tmpVersion / 10
                    Result += (" - SW Ver: " + tmpVersion.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture))
                Catch ex As Exception
                    Result = "Device Not Found"
                End Try
            Else
                Result = "Device Not Found"
            End If
            ' The label is only updated when no outer exception occurs; the empty-string return
            ' leaves the previous text in place.
            TlStrpLbl1_DeviceID.Text = Result
            Return Result
        Catch ex As Exception
            Dim tmpBool As Boolean = False
            If tmpBool = True Then
                MsgBox(" FindDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function
#End Region
#Region "Remote Operations Functions"
    ''' <summary>
    ''' Does nothing in offline mode. Link type 1 is TCP, 2 SCADA, 3 USB and 4 serial; any other
    ''' value runs no helper, but the monitoring check below still runs.
    ''' </summary>
    Public Sub Remote_Connect()
        Dim ConStatus As Integer
        If MBVariable.workOfflineDKM411 = False Then
            Select Case (MBVariable.ConnectionDataPack.ConnectionType)
                Case 1
                    Remote_TCP_Connect()
                Case 3
                    Remote_USB_Connect()
                Case 2
                    Remote_SCADA_Connect()
                Case 4
                    Remote_Serial_Connect()
            End Select


            ' The read buttons are enabled only once after a connect, while FirstTimeDataReady is
            ' still set by the helper and monitoring is cancelled. Clearing the flag stops this
            ' from repeating on the next call. Both sides of And are always evaluated.
            If MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring Then
                If FirstTimeDataReady Then
                    Btn_RdFrmDev.Enabled = True
                    Btn_RdFrmFile.Enabled = True
                    FirstTimeDataReady = False
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' On a live connection, clears the pending request, sets the first-data flag and copies the
    ''' monitoring cancel state before identifying the device.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim DeviceTyp As String
        If MBVariable.ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            DeviceTyp = FindDevice()
            ' InStr returns a position, and any nonzero position counts as True, so the device is
            ' accepted when its text contains "0201" anywhere.
            If InStr(DeviceTyp, "0201") Then
                SetMainFrmBtn()
                ' The menu item stays disabled for TCP and SCADA links even when the device
                ' matches.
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
    ''' Follows the same steps as the TCP helper and uses the same connection image.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        Dim DeviceTyp As String
        If MBVariable.ConnectStatus Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            DeviceTyp = FindDevice()
            If InStr(DeviceTyp, "0201") Then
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
    ''' Follows the same steps as the TCP helper but uses connection image 2.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim DeviceTyp As String
        If MBVariable.ConnectStatus = True Then
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            DeviceTyp = FindDevice()
            If InStr(DeviceTyp, "0201") Then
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
        ' The menu item is re-enabled on every USB connect, even after ClrMainFrmBtn has just
        ' disabled it for a failed or unmatched device.
        BtMdTlStrpMnItm.Enabled = True
    End Sub
    ''' <summary>
    ''' Unlike the other helpers, this one resets the request and first-data flags before checking
    ''' ConnectStatus, so they change even when the serial link is down.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        Dim DeviceTyp As String
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus = True Then
            DeviceTyp = FindDevice()
            If InStr(DeviceTyp, "0201") Then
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
    ''' Reading is always enabled, but writing is enabled only for a writeable device.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        If DeviceIsWriteable = True Then
            Btn_WrToDev.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Disables both transfer buttons and the menu item, clears SimButEnb, and sets all three
    ''' status LEDs to image 0.
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        MBVariable.SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
    End Sub
    ''' <summary>
    ''' Stops the poll timer only when it is running; calling it again is harmless.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub
#End Region
#Region "ReadWrite Operations Functions"
    ''' <summary>
    ''' Locks the tab and buttons for the whole read and unlocks them afterwards whether the read
    ''' succeeds or fails.
    ''' </summary>
    Private Sub ReadFromDevice()
        Dim Result As Integer
        Main_TabLeft.Enabled = False
        ReadProtectionFunctionParamGroup()
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        ' Clearing the buffer first means a failed or short read leaves zeros rather than values
        ' from the last transfer.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' The register setup must come before the progress bar and the Glb_ReadHoldingRegister
        ' call, which uses these MBVariable settings.
        MBVariable.SetMBVars(0, 64, 69)
        SetPrgrssBrVal(True, 64, 69, 1, 0)
        TlStrp_ReadState.Text = "Read Started"
        ReadSequenceSuccesfullyDone = False
        Result = MBVariable.Glb_ReadHoldingRegister()
        If (Result = 1) Then
            TlStrp_ReadState.Text = "Read Successfull"
            If Not Me.IsDisposed Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If

            ' Received registers are converted into the parameter bytes before any screen object
            ' is refreshed from them.
            ConvertParametersToByte()
            ' The parameter screens are only refreshed when a tab other than the first is
            ' selected; ParameterRead is set either way.
            If (Main_TabLeft.SelectedIndex <> 0) Then
                UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                SetProcGUIComp()
                SetIEC104()
                SetIEC103()
            End If
            ParameterRead = True
        Else
            TlStrp_ReadState.Text = "Read Fail"
            If Not Me.IsDisposed Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    ''' <summary>
    ''' Unlocks first, then always copies the screen values into the parameter store and converts
    ''' them, even if the unlock fails.
    ''' </summary>
    Private Sub WriteToDevice()
        Dim Result As Integer
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Result = UnLockDevCnfgRdPassWord()
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        GetProcGUIComp()
        GetIEC104Comp()
        GetIEC103Comp()
        ConvertParametersToIntWithoutCalibrationBlock()

        ' With a failed unlock no transfer happens and the status text is left unchanged; the
        ' controls are still re-enabled below.
        If Result = 1 Then
            MBVariable.SetMBVars(64, 64, 68)
            SetPrgrssBrVal(True, 64, 68, 1, 0)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False
            Result = MBVariable.Glb_WriteMultiRegister()
            If Result = 1 Then
                TlStrp_ReadState.Text = "Write Successfull"
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            Else
                TlStrp_ReadState.Text = "Write Fail"
                If Not Me.IsDisposed Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    ''' <summary>
    ''' Unlocks, packs the PC clock into registers, and writes seven registers when the unlock
    ''' returned 1. The try block makes sure the tab and buttons are re-enabled even after an
    ''' exception.
    ''' </summary>
    Private Sub WriteRTCtoDevice()
        Dim Result As Integer
        Try
            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
            Result = UnLockDevCnfgRdPassWord()
            ' SetRTCtoDevice runs first, and its 14-byte array is passed to ConvBytesToInt.
            ConvBytesToInt(SetRTCtoDevice)
            If Result = 1 Then
                MBVariable.SetMBVars(&H2000, 7, 1)
                SetPrgrssBrVal(True, 7, 1, 1, 0)
                TlStrp_ReadState.Text = "RTC Write Started"
                ReadSequenceSuccesfullyDone = False
                Result = MBVariable.Glb_WriteMultiRegister()
                If Result = 1 Then
                    TlStrp_ReadState.Text = "RTC Write Successfull"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                Else
                    TlStrp_ReadState.Text = "RTC Write Fail"
                    If Not Me.IsDisposed Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If
            End If
        Catch ex As Exception
            Dim ShowErr As Boolean = False
            If ShowErr = True Then
                MessageBox.Show("frmGlobalMain_OG0201/WriteRTCtoDevice() -->" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        ' This runs after the try block, so the controls come back on every path.
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    ''' <summary>
    ''' Packs the local time into 14 bytes, two per value: year, month, day, weekday, hour, minute
    ''' and second.
    ''' </summary>
    Private Function SetRTCtoDevice() As Byte()
        Dim OutputArray(13) As Byte
        Dim index As Integer
        Dim bytes As Byte()
        Try
            Dim RTCtoInt(6) As Integer
            Dim TmNow As DateTime = Now
            RTCtoInt(0) = TmNow.Year
            RTCtoInt(1) = TmNow.Month
            RTCtoInt(2) = TmNow.Day
            ' .NET numbers the weekday from Sunday as 0 to Saturday as 6.
            RTCtoInt(3) = TmNow.DayOfWeek
            RTCtoInt(4) = TmNow.Hour
            RTCtoInt(5) = TmNow.Minute
            RTCtoInt(6) = TmNow.Second
            ' Value n fills bytes 2n and 2n+1 in the order IntToByte returns them. For example,
            ' the minute (n = 5) goes into bytes 10 and 11.
            For index = 0 To RTCtoInt.Length - 1
                bytes = IntToByte(RTCtoInt(index))
                OutputArray((index * 2)) = bytes(0)
                OutputArray((index * 2) + 1) = bytes(1)
            Next
        Catch ex As Exception
            Dim ShowErr As Boolean = False
            If ShowErr = True Then
                MessageBox.Show("frmGlobalMain_OG0201/SetRTCtoDevice() -->" + vbNewLine + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        ' If an exception is raised part way through, the array still returns, with zeros in the
        ' bytes not yet written.
        Return OutputArray
    End Function
#End Region

End Class
End Namespace
