' Builds the parameter-editing controls from rows of a parameter table, connects to and identifies
' the device, and moves a configuration block between the device and the form. Each
' Create_*_FirstTime function reads fixed column positions of a DataRow: 7 is the control name, 4
' the parameter name or caption, and 14 and 15 the position, with type-specific data in the other
' columns. Connecting goes through Remote_Connect, which runs a transport-specific routine. Each
' of these calls FindDevice and enables the main buttons only if the returned text contains
' "D410". ReadFromDevice and WriteToDevice both call UnLockDevCnfgRdPassWord before any block
' transfer. The LoadParameterFromBuffer_* routines then decode parts of the shared
' DK124_ConfigBuffer, at offsets taken from DT_ParameterControls, into the matching special
' controls.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "Variable to Store Device Memory Map"
#End Region

#Region "Modbus Related Variables"

#End Region

#Region "USB Related Variables"

#End Region

#Region "XML Register Reading Related Variable"

#End Region

#Region "XML Register Writing Related Variable"
#End Region

#Region "LOADING INI DATA and FIRST TIME INTIAL WORK"
    'One time only for project 
    ''' <summary>Create NumericUpDown Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        ' Columns used here: 3 for signedness, 5 for the unit, 8 to 10 for the low, high and
        ' default values, 11 for the divide ratio and 12 for the step.
        Dim CTRL As New DK_MultiControls.DK_NumericUpDown

        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .ParameterUnit = tmpRow.Item(5)
            .ParameterName = tmpRow.Item(4)

            ' Only the exact text "UNSIGNED" keeps the stored low limit as it is. Any other value
            ' in column 3 has 65535 subtracted, so a stored 65435 gives -100 and a stored 65535
            ' gives 0.
            If (tmpRow.Item(3) = "UNSIGNED") Then
                .LowLimit = CInt(tmpRow.Item(8)) ' Create the UnSigned Low Limit of the Control
            Else
                .LowLimit = CUInt(tmpRow.Item(8)) - 65535 ' Create the Signed Low Limit of the Control
            End If
            .HighLimit = CInt(tmpRow.Item(9)) ' Create the High Limit of the Control
            .DefaultValue = CInt(tmpRow.Item(10)) ' Create the Defualt Value of the Control
            ' Going through CDbl lets a cell such as "10.0" be accepted; the result is then
            ' rounded to an Integer, so "10.0" becomes 10.
            .DivideRatio = CInt(CDbl(tmpRow.Item(11))) ' Create the Division Ratio for this Control
            .IncrementValue = CInt(tmpRow.Item(12)) ' Create the Increment / Steps Value of the Control
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            ' Runs after every property above has been assigned.
            .UpdateControl()

        End With
        Return CTRL
    End Function

    'One time only for project 
    ''' <summary>Create Combobox Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim CTRL As New DK_MultiControls.DK_ComboBox
        ' Column 18 holds the selectable items as comma-separated text, so "Off,On,Auto" gives
        ' three entries. An empty cell still gives one entry, an empty string, because Split never
        ' returns an empty array.
        Dim FullSetofElements As String = tmpRow.Item(18).ToString

        Dim SplitedValue() As String
        SplitedValue = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .ParameterName = tmpRow.Item(4)
            .UpdateList = SplitedValue
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return CTRL
    End Function

    'One time only for project 
    ''' <summary>Create CheckBox Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim CTRL As New DK_MultiControls.DK_CheckBox
        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .ParameterName = tmpRow.Item(4)
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return CTRL
    End Function

    'One time only for project 
    ''' <summary>Create MaskedTextBox Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim CTRL As New DK_MultiControls.DK_MaskedBoxControl
        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .ParameterName = tmpRow.Item(4)
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            ' Column 18 is reused by each control type for its own data: here it holds the mask,
            ' and for the IP control it holds the address text.
            .ChangeMask = (tmpRow.Item(18))
            .BackColor = Color.White
            .UpdateControl()
        End With
        Return CTRL
    End Function

    ''' <summary> Creates an IP Selection Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim CTRL As New DK_MultiControls.DK_IPSelectControl


        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .ParameterName = tmpRow.Item(4)
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .IPasString = (tmpRow.Item(18))

            .BackColor = Color.White
            .UpdateAll()

        End With
        Return CTRL
    End Function

    ''' <summary>
    ''' Builds the analog-output control from seven list columns, 18 to 24: function names,
    ''' minimums, maximums, increments, units, decimal places and function indexes. Column 5 gives
    ''' the output number as text.
    ''' </summary>
    Private Function Create_OutputControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim CTRL As New DK_MultiControls.DK_AnalogOutputs_DK410
        Try


            Dim FullSetofElements As String = tmpRow.Item(18).ToString
            Dim Fnct_Names() As String
            Fnct_Names = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

            FullSetofElements = tmpRow.Item(19).ToString
            Dim Min_Values() As String
            Min_Values = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

            FullSetofElements = tmpRow.Item(20).ToString
            Dim Max_Values() As String
            Max_Values = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

            FullSetofElements = tmpRow.Item(21).ToString
            Dim Incrmnt_Values() As String
            ' Unlike the other six lists, the increment list is split on semicolons, so its
            ' entries may contain commas.
            Incrmnt_Values = FullSetofElements.Split(New Char() {";"c}) ' Create the String List for the Control from DataBase


            FullSetofElements = tmpRow.Item(22).ToString
            Dim Unit_Values() As String
            Unit_Values = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase


            FullSetofElements = tmpRow.Item(23).ToString
            Dim D_Place_Values() As String
            D_Place_Values = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

            FullSetofElements = tmpRow.Item(24).ToString
            Dim FnctIndex_Values() As String
            FnctIndex_Values = FullSetofElements.Split(New Char() {","c}) ' Create the String List for the Control from DataBase

            With CTRL

                .Name = tmpRow.Item(7) ' Create the NAME of the Control
                .Left = CInt(tmpRow.Item(14)) ' Create a LEFT Property for the Control
                .Top = CInt(tmpRow.Item(15)) ' Create a TOP Property for the Control
                .GetSetOutputNo = tmpRow.Item(5).ToString
                .GetSetOutputFunctions = Fnct_Names  ' Add Output Functions List From DataBase
                .GetSetMinList = Min_Values
                .GetSetMaxList = Max_Values
                .GetSetIncrementList = Incrmnt_Values
                .GetSetUnitList = Unit_Values
                .GetSetDecimalPlaceList = D_Place_Values
                .GetSetFnctIndexList = FnctIndex_Values
            End With

        Catch ex As Exception
            ' An error is only shown when EXCEPTION_MSG_PERMISSION is set. Either way, the control
            ' is still returned with whatever properties were assigned before the failure.
            If (EXCEPTION_MSG_PERMISSION = True) Then
                MessageBox.Show("frmGlobalMain_410/Create_OutputControl_FirstTime() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

        Return CTRL
    End Function

    'One time only for project 
    ''' <summary>Create ButtonControl Control</summary>
    ''' <param name="tmpRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Create_ButtonControl_FirstTime(ByVal tmpRow As DataRow) As Control
        ' Buttons start disabled with AutoSize on, and every one of them is routed to btnclkadd.
        Dim CTRL As New Button
        With CTRL
            .Name = tmpRow.Item(7) ' Create the NAME of the Control
            .Text = tmpRow.Item(4)
            .Left = CInt(tmpRow.Item(14)) ' Create a LEFT Property for the Control
            .Top = CInt(tmpRow.Item(15)) ' Create a TOP Property for the Control
            .AutoSize = True
            .Enabled = False
        End With
        AddHandler CTRL.Click, AddressOf btnclkadd
        Return CTRL
    End Function

    'Buttons made from the device file: the RTC button sets the device clock
    Private Sub btnclkadd(ByVal sender As Object, ByVal e As EventArgs)
        ' A click from any button with a different name does nothing.
        If CType(sender, Control).Name = "Btn_Cntrl_SET_RTC" Then WriteRTCtoDevice()
    End Sub


#End Region

#Region "Function To UnLock Read Write To Device Privilage"


    ''' <summary>Unlocking Device's  Parameter Setting Session</summary>
    ''' <returns>return 1 = Session Unlocked, 0 = Unlock Failed</returns>
    ''' <remarks></remarks>
    Private Function UnLockDevCnfgRdPassWord() As Byte
        ' Assigns MBRegisterDataVar and the SetMBVars arguments, then sends one register write.
        ' The function returns 1 only when Glb_WriteSingleRegister reports 1, and returns 0 on any
        ' other result or on an exception.
        Try
            Dim ActionResult As Byte
            ActionResult = 0
            MBRegisterDataVar = 3282  ' Setting Device Configuration Parameter Read/Write Option Flag
            SetMBVars(&H4000, &H1, &H1)
            ActionResult = Glb_WriteSingleRegister()   ' Sending the Value
            ' The 100 ms pause runs whatever the write result, before the caller starts its next
            ' transfer.
            Threading.Thread.Sleep(100)
            If ActionResult = 1 Then
                Return 1
            Else
                Return 0
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try


    End Function

#End Region
#Region "Find and Read Software Version"
    Public Function FindDevice() As String
        Try

            Dim ActionResult As String

            ActionResult = ""
            ' Reads three holding registers into MBRdRegBuf and copies them into DevTypInfo.
            SetMBVars(&H52AA, &H3, &H1)
            If (Glb_ReadHoldingRegister() = 1) Then
                Try
                    DevTypInfo(0) = MBRdRegBuf(0)
                    DevTypInfo(1) = MBRdRegBuf(1)
                    DevTypInfo(2) = MBRdRegBuf(2)
                    ' The ID is shown as four hex digits, so a value of &HD410 gives "Device ID:
                    ' D410", the text the connect routines look for. The hardware value is shown
                    ' unscaled, while the software value is divided by 10, so a raw 23 becomes "SW
                    ' Ver: 2.3".
                    ActionResult = "Device ID: " & MBRdRegBuf(0).ToString("X4")
                    ActionResult = ActionResult & " - HW Ver: " & MBRdRegBuf(2).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                    Dim tmpRead As Double
                    tmpRead = MBRdRegBuf(1)
                    tmpRead = tmpRead / 10
                    ActionResult = ActionResult & " - SW Ver: " & tmpRead.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    ActionResult = "Device Not Found"

                End Try

            Else
                ActionResult = "Device Not Found"

            End If
            ' The status label gets "Device Not Found" on a failed read as well. If an exception
            ' reaches the outer handler, the label is left unchanged and "" is returned.
            TlStrpLbl1_DeviceID.Text = ActionResult

            Return ActionResult
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Reads one holding register and scales it by one tenth, so a raw 15 returns 1.5. A failed
    ''' read or an exception returns 0.0.
    ''' </summary>
    Private Function getSwVersion() As Double
        Try
            Dim ActionResult As Double

            ActionResult = 0.0
            SetMBVars(&H52AB, &H1, &H1)
            If (Glb_ReadHoldingRegister() = 1) Then
                Try
                    Dim tmpRead As Double
                    tmpRead = MBRdRegBuf(0)
                    tmpRead = tmpRead / 10
                    Return tmpRead
                Catch ex As Exception
                    Return ActionResult
                End Try

            Else
                Return ActionResult
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then MsgBox(" getSwVersion()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0.0
        End Try


    End Function
#End Region

#Region "SETS UP CONNECTION WITH DIFFERENT SOURCE"
    ''' <summary>
    ''' Dispatches on ConnectionDataPack.ConnectionType; a type not listed here does nothing.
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
        ' The read buttons are enabled only when the connection is up, monitoring is cancelled and
        ' the transport routine has just set FirstTimeDataReady. Clearing the flag afterwards
        ' makes this run once per connect.
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            If FirstTimeDataReady = True Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
        End If
    End Sub

    Private Sub Remote_TCP_Connect()
        Dim retval As String
        ' On success, clears RequestPending, marks first-time data ready, copies the
        ' monitoring-cancel choice into bool_ScadaDataCancel, and then identifies the device.
        If ConnectStatus Then ' need to initialize form after conetion is successfully established
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            retval = FindDevice()
            ' InStr returns 0 when "D410" is absent, and 0 converts to False. Any other position
            ' counts as True, so only a matching device ID turns the buttons on.
            If InStr(retval, "D410") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                ' The connection-type icon index is 1 for TCP/IP and SCADA, 2 for USB and 0 for
                ' serial.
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
    ''' Follows the same steps as Remote_TCP_Connect and shows the same icon.
    ''' </summary>
    Private Sub Remote_SCADA_Connect()
        Dim retval As String
        If ConnectStatus Then ' need to initialize form after conetion is successfully established
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            retval = FindDevice()
            If InStr(retval, "D410") Then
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
        Dim retval As String
        If ConnectStatus Then ' need to initialize form after conetion is successfully established
            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
            retval = FindDevice()
            If InStr(retval, "D410") Then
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
        ' Unlike the TCP/IP and SCADA routines, the USB routine ends with this menu item enabled
        ' in every case. This overrides the False set in either branch above.
        BtMdTlStrpMnItm.Enabled = True

    End Sub

    Private Sub Remote_Serial_Connect()
        Dim retval As String

        ' The serial routine resets these flags before checking ConnectStatus, so
        ' FirstTimeDataReady becomes True even when the connection failed.
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            retval = FindDevice()
            If InStr(retval, "D410") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(0)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
        ' As in the USB routine, the menu item is enabled again whatever the outcome.
        BtMdTlStrpMnItm.Enabled = True
    End Sub

#End Region

#Region "BUTTON HANDELING MODULE"
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_ReadEventLogFromDevice.Enabled = True
        ' The write button is only ever enabled here; it is not disabled when DeviceIsWriteable is
        ' False.
        If DeviceIsWriteable = True Then Btn_WrToDev.Enabled = True
    End Sub

    ''' <summary>
    ''' Disables the read, write and menu controls and resets the three status images to
    ''' PrgStsLedImg(0). The event-log button is left as it is.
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

#Region "Reading/Writing To/From Device"


    Public Sub Form_StopPollTimer()
        ' Stopping is skipped when the timer is already off.
        If PollingTimer.Enabled = True Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Locks the tab area and the read and write buttons, unlocks the session, reads the
    ''' configuration block and then decodes it. If the unlock fails, no read is attempted and the
    ''' status text is not changed.
    ''' </summary>
    Private Sub ReadFromDevice()

        Try
            Dim ActionResult As Integer

            Main_TabLeft.Enabled = False
            Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

            ActionResult = UnLockDevCnfgRdPassWord()  ' Set Parameter is Configurable

            If (ActionResult = 1) Then
                ' Zeroing the receive buffer first means a partial read cannot leave values from
                ' an earlier read.
                Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
                SetMBVars(&H20, &H3C, 8)
                SetPrgrssBrVal(True, 60, 8, 1, 0)
                TlStrp_ReadState.Text = "Read Started"
                ReadSequenceSuccesfullyDone = False
                ActionResult = Glb_ReadHoldingRegister()
                If (ActionResult = 1) Then
                    TlStrp_ReadState.Text = "Read Successfull"
                    ' The progress bar is only touched while the form is still alive.
                    If (Me.IsDisposed = False) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If

                    ' ConvertParametersToByte must run before the ratios are taken, because they
                    ' come from DK124_ConfigBuffer bytes 74 to 77.
                    ConvertParametersToByte()
                    CurrTrfRatio = bytesToInt(DK124_ConfigBuffer(74), DK124_ConfigBuffer(75))
                    VoltTrfRatio = bytesToInt(DK124_ConfigBuffer(76), DK124_ConfigBuffer(77))
                    ' The voltage ratio is widened to Long before multiplying. With a voltage
                    ' ratio of 100 and a current ratio of 50, the result is 5000 / 10 = 500.
                    ActRatio = (CLng(VoltTrfRatio) * CurrTrfRatio) / 10
                    ' The parameter GUI is refreshed only when the first tab is not selected.
                    ' ParameterRead is set either way.
                    If Main_TabLeft.SelectedIndex <> 0 Then
                        UpdateIOList()
                        UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    End If
                    ParameterRead = True

                Else
                    TlStrp_ReadState.Text = "Read Fail"
                    If (Me.IsDisposed = False) Then
                        SetPrgrssBrVal(False, 64, 32, 1, 0)
                    End If
                End If

            End If

            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/ReadFromDevice() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Any exception still restores the tab area and buttons, so the form does not stay
            ' locked.
            TlStrp_ReadState.Text = "Read Fail"
            Main_TabLeft.Enabled = True
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)

        End Try

    End Sub

    ''' <summary> Writing All Parameters of Xml to Device</summary>
    ''' <remarks></remarks>
    Private Sub WriteToDevice()

        ' The session is unlocked before anything else. The GUI values are collected and converted
        ' into the write buffer even when the unlock fails, but they are only sent when the unlock
        ' returned 1.
        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim ActionResult As Integer
        ActionResult = UnLockDevCnfgRdPassWord()                                 'Set Parameter is Configurable
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()
        If (ActionResult = 1) Then
            SetMBVars(&H20, &H3C, 8)
            SetPrgrssBrVal(True, 60, 8, 1, 0)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False
            ActionResult = Glb_WriteMultiRegister()
            If (ActionResult = 1) Then
                TlStrp_ReadState.Text = "Write Successfull"
                If (Me.IsDisposed = False) Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            Else
                TlStrp_ReadState.Text = "Write Fail"
                If (Me.IsDisposed = False) Then
                    SetPrgrssBrVal(False, 64, 32, 1, 0)
                End If
            End If

        End If
        Main_TabLeft.Enabled = True
        ' The buttons stay disabled for five seconds after the write attempt, and the calling
        ' thread is blocked during that time.
        System.Threading.Thread.Sleep(5000)
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
#End Region

#Region " LOAD PARAMETER FROM XML PARAMETER BUFFER"


    ''' <summary>
    ''' Finds the table row whose column 7 matches the control name and uses column 1 as the byte
    ''' offset into DK124_ConfigBuffer. The record at that offset is 10 bytes: 2 for the function
    ''' index, 4 for the minimum and 4 for the maximum.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_OC(ByVal control As Control)

        Try
            Dim Special_Control_OC As DK_MultiControls.DK_AnalogOutputs_DK410 = CType(control, DK_MultiControls.DK_AnalogOutputs_DK410)
            For Each ROW_DT_ParameterControls As DataRow In DT_ParameterControls.Rows
                If ROW_DT_ParameterControls.Item(7) = control.Name Then ' If the next parameter name and 
                    Dim Address As Integer
                    Address = CInt(ROW_DT_ParameterControls.Item(1))

                    Dim T_FunctionIndex As UShort
                    T_FunctionIndex = BytesToUshort(DK124_ConfigBuffer(Address), DK124_ConfigBuffer(Address + 1))

                    Dim T_MinValue As Int32
                    T_MinValue = BytesToSignedInt32(DK124_ConfigBuffer(Address + 2), DK124_ConfigBuffer(Address + 3), DK124_ConfigBuffer(Address + 4), DK124_ConfigBuffer(Address + 5))
                    Dim T_MaxValue As Int32
                    T_MaxValue = BytesToSignedInt32(DK124_ConfigBuffer(Address + 6), DK124_ConfigBuffer(Address + 7), DK124_ConfigBuffer(Address + 8), DK124_ConfigBuffer(Address + 9))


                    Special_Control_OC.GetSetCurrTrfRatio = CurrTrfRatio
                    ' The current ratio is passed as read, while the voltage ratio is divided by
                    ' 10 first.
                    Special_Control_OC.GetSetVoltTrfRatio = VoltTrfRatio / 10

                    Special_Control_OC.GetSetFnctIndex = T_FunctionIndex
                    Dim Min = Special_Control_OC.GetSetMinValue
                    Dim Max = Special_Control_OC.GetSetMaxValue
                    ' The maximum is assigned before the minimum, after the function index has
                    ' been set.
                    Special_Control_OC.GetSetMaxValue = T_MaxValue
                    Special_Control_OC.GetSetMinValue = T_MinValue
                End If
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_OC() -->" & vbNewLine & control.Name & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Uses column 1 as the offset of the 16-bit config value and column 0 as a comma list, whose
    ''' second item is passed to GetParameterAddress to locate the user-string area. A column 0 with
    ''' fewer than two items throws and is reported by the handler.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        Try
            Dim Special_Control_OC As DK_MultiControls.DK_InputController410 = CType(control, DK_MultiControls.DK_InputController410)
            For Each ROW_DT_ParameterControls As DataRow In DT_ParameterControls.Rows
                If ROW_DT_ParameterControls.Item(7) = control.Name Then ' If the next parameter name and 
                    Dim Address_SET As String() = ROW_DT_ParameterControls.Item(0).ToString.Split(New Char() {","c}) ' Create the String List for the Control from DataBase
                    Dim BaseAddress As Integer
                    BaseAddress = CInt(ROW_DT_ParameterControls.Item(1))
                    Dim Address As Integer
                    Address = GetParameterAddress(Address_SET(1))


                    Dim T_ReadConfigValue As UInt16
                    Dim BT0 As UInt16
                    Dim BT1 As UInt16

                    If ROW_DT_ParameterControls.Item(1).ToString = "198" Then
                        Dim Non_Editable As Boolean = True
                    End If

                    ' The low byte comes first, so the bytes &H34 and &H12 combine to &H1234.
                    BT0 = Convert.ToUInt16(DK124_ConfigBuffer(BaseAddress))
                    BT1 = Convert.ToUInt16(DK124_ConfigBuffer(BaseAddress + 1)) << 8
                    T_ReadConfigValue = BT0 Or BT1
                    Special_Control_OC.ReadParamterConfigValue = T_ReadConfigValue

                    Dim IndxInpCtrl As Int32
                    ' The string selection is queried only after the config value has been given
                    ' to the control. A result of -1 means no string is loaded.
                    IndxInpCtrl = Special_Control_OC.IsInputStringSelected
                    If IndxInpCtrl > -1 Then

                        ' Each user string occupies 22 bytes, so index 2 starts 44 bytes past the
                        ' string-area address. Each byte is turned into one character with ChrW.
                        Address = Address + (IndxInpCtrl * 22)
                        Dim TmpIpStrBuf(21) As Char
                        Dim Cntr As Integer
                        For Cntr = 0 To 21
                            TmpIpStrBuf(Cntr) = ChrW(DK124_ConfigBuffer(Address + Cntr))
                        Next
                        Special_Control_OC.GetUserString = TmpIpStrBuf
                    End If
                End If
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_IC()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Copies 48 bytes into the screen-selection control. The copy starts one byte after the row's
    ''' offset, so the byte at the offset itself is skipped.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Try
            Dim Special_Control_USS As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
            For Each ROW_DT_ParameterControls As DataRow In DT_ParameterControls.Rows
                If ROW_DT_ParameterControls.Item(7) = control.Name Then ' If the next parameter name and 
                    Dim Address As Integer
                    Address = CInt(ROW_DT_ParameterControls.Item(1))
                    Dim Cntr As Integer
                    Dim Indx As Integer
                    Dim USS(47) As Integer

                    Cntr = 0
                    ' The range Address+1 to Address+48 is inclusive, giving exactly 48 values for
                    ' the 48 slots of USS, 0 to 47.
                    For Indx = (Address + 1) To (Address + 1 + 47)
                        USS(Cntr) = DK124_ConfigBuffer(Indx)
                        Cntr = Cntr + 1
                    Next

                    Special_Control_USS.ReadParameterValue2 = USS

                End If
            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/LoadParameterFromBuffer_USS() -->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try
    End Sub

#End Region


End Class
End Namespace
