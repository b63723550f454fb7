' Polls a Modbus device in test mode and shows its digital I/O states, modem and RS485 test
' strings and test counters on the main form. It also holds helpers for bit and register
' conversion, the polling timer and the binary parameter file format. PollingTimer_Tick is the
' hub: on each tick it reads test data or input flags depending on the selected tab, then checks
' PollCancel and RequestPending. Every device read goes through MBVariable: SetMBVars sets the
' register address and arguments, Glb_ReadHoldingRegister runs the read, and results land in the
' shared MBRdRegBuf that the parsing methods index directly.
Imports DK_MultiControls
Imports System.IO
Imports System.IO.Ports
Imports D9001D.MBVariable
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6


Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    Private Sub InitConImage()

        ' The three images are stored in resource order (COM, TCP, USB), so code that picks a
        ' connection icon must use index 0, 1 or 2 to match.
        CnctTypImg = New Bitmap(2) {}
        CnctTypImg(0) = My.Resources.ComCnct
        CnctTypImg(1) = My.Resources.TcpCnct
        CnctTypImg(2) = My.Resources.UsbCnct

        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom

    End Sub

    Private Sub InitProgStsLed()

        Try
            ' Each LED colour takes two slots, off at the even index and on at the odd index, so
            ' green is 0/1, yellow 2/3 and red 4/5.
            PrgStsLedImg = New Bitmap(5) {}
            PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            PrgStsLedImg(4) = My.Resources.RedLedRedOff
            PrgStsLedImg(5) = My.Resources.RedLedRedOn

            ' The three status labels start with the green-off image.
            TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

            AlrmImg = New Bitmap(1) {}
            AlrmImg(0) = My.Resources.Warn
            AlrmImg(1) = My.Resources.WarnRed
        Catch ex As Exception

        End Try

    End Sub

#Region " Additinal Functions "

    ''' <summary>
    ''' Reads one holding register at &amp;H2971 and treats the value &amp;HD450 as the DKM450
    ''' identity, keeping it in DevTypInfo(0). The result string is shown in the status strip and
    ''' returned. An exception gives an empty string rather than "DeviceNotFound".
    ''' </summary>
    Public Function FindDevice() As String
        Dim retStr As String

        Try
            retStr = ""

            MBVariable.SetMBVars(&H2971, 1, 1)

            ' A return value of 1 from Glb_ReadHoldingRegister is the only one treated as a
            ' successful read; anything else reports the device as not found.
            If MBVariable.Glb_ReadHoldingRegister() = 1 Then
                If MBVariable.MBRdRegBuf(0) = &HD450 Then
                    Try : MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                        retStr = "Device ID: DKM450"
                    Catch ex As Exception
                        retStr = "DeviceNotFound"
                    End Try
                Else
                    retStr = "DeviceNotFound"
                End If
            Else
                retStr = "DeviceNotFound"
            End If

            TlStrpLbl1_DeviceID.Text = retStr
            FindDevice = retStr

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D10/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            FindDevice = ""
        End Try

    End Function

#End Region

#Region " DKM450 specific "

    ''' <summary>
    ''' Reads one register at &amp;H2833 and sets TestMode from it, where any nonzero value means
    ''' test mode is on. The label is then updated through GetRTUModbusFlags. Returns the raw read
    ''' result, so callers can tell success (1) from failure.
    ''' </summary>
    Public Function GetTestStatus() As Byte
        Dim rtrn As Byte
        Try
            rtrn = 0
            ' The buffer is cleared first so a failed or partial read leaves zeros, not values
            ' from the previous poll.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            MBVariable.SetMBVars(&H2833, 1, 1)
            rtrn = MBVariable.Glb_ReadHoldingRegister()

            If rtrn = 1 Then
                TestMode = (MBRdRegBuf(0) <> 0)
                GetRTUModbusFlags()

            End If
            GetTestStatus = rtrn

        Catch ex As Exception
            If False Then MsgBox("GetTestStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            GetTestStatus = 0
        End Try

    End Function

    ''' <summary>
    ''' Reads the block of test registers starting at &amp;H2801 and, only on a successful read (1),
    ''' parses it and updates every test control through GetTestValues.
    ''' </summary>
    Public Function GetTestData() As Byte
        Dim rtrn As Byte
        Try
            rtrn = 0
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            MBVariable.SetMBVars(&H2801, 31, 2)
            rtrn = MBVariable.Glb_ReadHoldingRegister()

            If rtrn = 1 Then
                GetTestValues()

            End If
            GetTestData = rtrn

        Catch ex As Exception
            If False Then MsgBox("GetTestData() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            GetTestData = 0
        End Try

    End Function

    ''' <summary>
    ''' The order matters: InitTestValues must fill the counters and byte buffers from MBRdRegBuf
    ''' before the display methods copy them into controls, and TestMode must be set before
    ''' GetRTUModbusFlags shows or hides the label.
    ''' </summary>
    Public Sub GetTestValues()
        InitTestValues()
        GetDigInpStts()
        GetDigOutputStts()
        GetModemValues()
        GetRS485Values()
        GetRTUModbusFlags()
    End Sub

    ''' <summary>
    ''' Unpacks MBRdRegBuf into fields. Registers 2-9, 10-17, 18-25, 26-33, 34-41 and 42-49 each
    ''' hold 16 bytes, for Modem1, Modem2 and Rs485_1 to Rs485_4 in that order. Register 50 bit 0 is
    ''' the test mode flag, and registers 53-61 are the test counters.
    ''' </summary>
    Private Sub InitTestValues()
        Dim i As Byte

        For i = 0 To 7
            ' Each register is split low byte first, so a register value of &H4241 gives byte &H41
            ' at index 2*i and &H42 at index 2*i+1.
            Modem1(2 * i) = CByte(MBVariable.MBRdRegBuf(2 + i) And &HFF)
            Modem1(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(2 + i) >> 8) And &HFF))

            Modem2(2 * i) = CByte(MBVariable.MBRdRegBuf(10 + i) And &HFF)
            Modem2(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(10 + i) >> 8) And &HFF))

            Rs485_1(2 * i) = CByte(MBVariable.MBRdRegBuf(18 + i) And &HFF)
            Rs485_1(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(18 + i) >> 8) And &HFF))

            Rs485_2(2 * i) = CByte(MBVariable.MBRdRegBuf(26 + i) And &HFF)
            Rs485_2(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(26 + i) >> 8) And &HFF))

            Rs485_3(2 * i) = CByte(MBVariable.MBRdRegBuf(34 + i) And &HFF)
            Rs485_3(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(34 + i) >> 8) And &HFF))

            Rs485_4(2 * i) = CByte(MBVariable.MBRdRegBuf(42 + i) And &HFF)
            Rs485_4(2 * i + 1) = CByte(((MBVariable.MBRdRegBuf(42 + i) >> 8) And &HFF))
        Next

        TestMode = ((MBVariable.MBRdRegBuf(50) And &H1) <> 0)

        Rs485_1_Test_Cntr = MBVariable.MBRdRegBuf(53)
        Rs485_2_Test_Cntr = MBVariable.MBRdRegBuf(54)
        DigInp_1_Test_Cntr = MBVariable.MBRdRegBuf(55)
        DigInp_2_Test_Cntr = MBVariable.MBRdRegBuf(56)

        Modem1_Tx_Test_Cntr = MBVariable.MBRdRegBuf(57)
        Modem1_Rx_Test_Cntr = MBVariable.MBRdRegBuf(58)

        Modem2_Tx_Test_Cntr = MBVariable.MBRdRegBuf(59)
        Modem2_Rx_Test_Cntr = MBVariable.MBRdRegBuf(60)
        Modem_Send_Cntr = MBVariable.MBRdRegBuf(61)


    End Sub

    ''' <summary>
    ''' Bits 0 and 1 of register 0 drive the two digital input LEDs. The counter labels show the
    ''' values InitTestValues stored.
    ''' </summary>
    Private Sub GetDigInpStts()

        Set_DigInpOutpStates(getBitValFromWord(0, MBVariable.MBRdRegBuf(0)), PctBx_DigInputs_1)
        Set_DigInpOutpStates(getBitValFromWord(1, MBVariable.MBRdRegBuf(0)), PctBx_DigInputs_2)
        Lbl_Val_DigInpTestCntr1.Text = DigInp_1_Test_Cntr
        Lbl_Val_DigInpTestCntr2.Text = DigInp_2_Test_Cntr
    End Sub

    Private Sub GetDigOutputStts()

        ' Only bit 0 of register 1 is used, for the single digital output LED.
        Set_DigInpOutpStates(getBitValFromWord(0, MBVariable.MBRdRegBuf(1)), PctBx_DigOutputs_1)

    End Sub

    Private Sub GetModemValues()

        MskdTxtBx_Test_Modem1.Text = ChrToStr(Modem1)
        MskdTxtBx_Test_Modem2.Text = ChrToStr(Modem2)

        Lbl_Val_Modem1TxTestCntr.Text = Modem1_Tx_Test_Cntr
        Lbl_Val_Modem1RxTestCntr.Text = Modem1_Rx_Test_Cntr
        Lbl_Val_Modem2TxTestCntr.Text = Modem2_Tx_Test_Cntr
        Lbl_Val_Modem2RxTestCntr.Text = Modem2_Rx_Test_Cntr
        Lbl_Val_ModemSendCntr.Text = Modem_Send_Cntr

    End Sub

    Private Sub GetRS485Values()

        MskdTxtBx_Test_RS485_1.Text = ChrToStr(Rs485_1)
        MskdTxtBx_Test_RS485_2.Text = ChrToStr(Rs485_2)
        MskdTxtBx_Test_RS485_3.Text = ChrToStr(Rs485_3)
        MskdTxtBx_Test_RS485_4.Text = ChrToStr(Rs485_4)

        Lbl_Val_RS485TestCntr1.Text = Rs485_1_Test_Cntr
        Lbl_Val_RS485TestCntr2.Text = Rs485_2_Test_Cntr

    End Sub

    ''' <summary>
    ''' Shows the test mode label when TestMode is set; both GetTestStatus and GetTestValues call it
    ''' after updating TestMode.
    ''' </summary>
    Private Sub GetRTUModbusFlags()
        If TestMode Then
            Lbl_Test_Mode_Activation.Visible = True

        Else
            Lbl_Test_Mode_Activation.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' Returns bit indx of Val as 0 or 1. The shift is masked to 0-15 to stay within the 16-bit
    ''' word. For example, Val = &amp;H0006 and indx = 1 gives 6 &gt;&gt; 1 = 3, and 3 And 1 = 1.
    ''' </summary>
    Private Function getBitValFromWord(ByVal indx As Byte, ByVal Val As UInt16) As Byte
        Dim tmpVal As UInt16
        Dim RetVal As Byte
        tmpVal = CUShort(Val >> (indx And &HF))
        RetVal = CByte(tmpVal And &H1)
        getBitValFromWord = RetVal
    End Function

    ''' <summary>
    ''' Any State above 0 shows the yellow-on image, and 0 or a negative value shows yellow-off.
    ''' </summary>
    Private Sub Set_DigInpOutpStates(ByVal State As Integer, ByVal cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If False Then MsgBox("Set_UserOutputsState() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Reads two registers from &amp;H2813 and joins them into a 32-bit alarm word, low register
    ''' first, but only when the read returns 1.
    ''' </summary>
    Private Sub ReadAlarms()

        Dim rtrn As Integer
        Dim ActiveAlarms As UInt32
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        MBVariable.SetMBVars(&H2813, 1, 1)

        rtrn = MBVariable.Glb_ReadHoldingRegister()


        If rtrn = 1 Then
            ActiveAlarms = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0)

        End If

    End Sub


    ''' <summary>
    ''' Builds one bullet line per set bit, using the bit number as the index into strD10_Alarm. The
    ''' 255 entries that pad the index array are skipped.
    ''' </summary>
    Private Function Resolve_EventAlarm(ByVal AlarmBits As UInt32) As String
        Dim retStrng As String
        Dim indxVct() As Integer
        retStrng = ""
        indxVct = Convert_BitmapIndexIntArray(AlarmBits)
        For i As Integer = 0 To indxVct.Length - 1
            If indxVct(i) <> 255 Then
                retStrng = retStrng & "●" & strD10_Alarm(indxVct(i)) & vbCrLf

            End If
        Next
        Resolve_EventAlarm = retStrng
    End Function

    ''' <summary>
    ''' Lists the positions of set bits in ascending order in a 32-slot array, with unused slots
    ''' left at 255. For example, val = &amp;HA has bits 1 and 3 set, giving {1, 3, 255, 255, ...}.
    ''' Since bit positions only go up to 31, 255 can never be mistaken for a real index.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(ByVal val As UInt32) As Integer()
        Dim idxCntr As Integer
        Dim tmpArr(31) As Integer
        Dim tmpVal As UInt32
        For i As Integer = 0 To 31
            tmpArr(i) = 255
        Next

        idxCntr = 0
        tmpVal = &H1
        For i As Integer = 0 To 31

            tmpVal = CUInt(1) << i
            If (val And tmpVal) > 0 Then
                tmpArr(idxCntr) = i
                idxCntr = idxCntr + 1

            End If
        Next
        Convert_BitmapIndexIntArray = tmpArr
    End Function

    ''' <summary>
    ''' Combines two consecutive 16-bit registers with the word at indx+1 as the high half. For
    ''' example, rdReg(indx) = &amp;H0002 and rdReg(indx+1) = &amp;H0001 give &amp;H00010002 =
    ''' 65538. The value is returned as a Double.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, ByVal indx As Integer) As Double
        Dim retVal As UInt32
        Dim tmpVal As UInt32

        tmpVal = CUInt(rdReg(indx + 1)) << 16
        retVal = CUInt(rdReg(indx))
        retVal = tmpVal Or retVal
        Convert_MBUshortToUint32 = retVal
    End Function

    ''' <summary>
    ''' Reinterprets an unsigned register as signed 16-bit: values above 32767 wrap downward, so
    ''' 65535 becomes -1 and 32768 becomes -32768.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Double
        Dim retVal As Int32
        retVal = rdReg(indx)
        If retVal > 32767 Then
            retVal = retVal - 65536
        End If

        Convert_MBUshortToInt16 = retVal
    End Function
#End Region

#Region " Polling Functions "

    ''' <summary>
    ''' Returns how many milliseconds the next poll should wait so that polls stay about
    ''' MBPollTimeVar apart. tck is the start time in ticks of 100 ns, and dividing the elapsed
    ''' ticks by 10000 converts them to milliseconds. For example, with MBPollTimeVar = 1000 and 300
    ''' ms elapsed, the result is 700. If the work overran the period, or less than 20 ms would
    ''' remain, MBPollTimeMin is used instead. An exception returns 1200.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim res As Integer
        res = MBPollTimeMin
        Try
            tck = Now.Ticks - tck

            Dim tmpDbl As Double
            tmpDbl = CDbl(tck / 10000)

            If tmpDbl > MBPollTimeVar Then
                res = MBPollTimeMin
            Else
                If (MBPollTimeVar - tmpDbl) < 20 Then
                    res = MBPollTimeMin
                Else

                    res = CInt(MBPollTimeVar - tmpDbl)
                End If

            End If

            CalcPollTmrInterval = res

        Catch ex As Exception
            If False Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            CalcPollTmrInterval = 1200
        End Try
    End Function

    ''' <summary>
    ''' Polling starts only when MBVariable.ConnectStatus is set: the device is identified, the
    ''' timer period is set to MBPollTimeVar, and the flags are primed. Without a connection, a
    ''' localized message is shown instead. The function returns 1 in both branches; 0 comes only
    ''' from an exception.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Dim rtrn As Byte
        Try
            rtrn = 0
            If MBVariable.ConnectStatus Then
                FindDevice()
                PollingTimer.Interval = MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ScadaStart = 1
        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ScadaStart = 0
        End Try
    End Function

    ''' <summary>
    ''' Only raises PollCancel. The timer is actually disabled on its next tick, when
    ''' PollingTimer_Tick sees the flag and calls SetStopParam, so one more poll can run after this
    ''' call.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer at an interval of MBPollTimeMin. Application.DoEvents
    ''' keeps the message loop running so DelayTimer_Tick can count DelayCount down, and other UI
    ''' events can also run during the wait.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            Application.DoEvents()
        End While
        DelayTimer.Enabled = False
    End Sub

    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount = DelayCount - 1
        ' The timer disables itself once the count drops below zero, while Delay100ms stops
        ' waiting at zero and disables it too.
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' FunctionReturnValue starts at 0. If neither branch below runs, for example on another tab or
    ''' with bool_ScadaDataCancel false, the 0 check still applies and resets the interval to 1200.
    ''' The And operators here evaluate every operand.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim FunctionReturnValue As Byte

        ' Test data is read only on tab 0 while the device reports test mode. Input flags are read
        ' only on tab 2.
        If TestMode And bool_ScadaDataCancel And TbCntrl_MainsCnfg.SelectedIndex = 0 Then
            FunctionReturnValue = GetTestData()

        End If

        If bool_ScadaDataCancel And TbCntrl_MainsCnfg.SelectedIndex = 2 Then
            FunctionReturnValue = InputFlags_ReadFromDevice()

        End If



        ' After a failed read (0, 3 or 255), the timer falls back to a fixed 1200 ms period
        ' instead of the adaptive interval.
        If FunctionReturnValue = 0 Or FunctionReturnValue = 3 Or FunctionReturnValue = 255 Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' Polling is stopped before a queued request runs so that the timer cannot start another
        ' Modbus read in the middle of it. HandleRequest restarts the timer when the request
        ' finishes.
        If RequestPending Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    ''' <summary>
    ''' Runs the operation chosen by RequestType. Each listed case clears FastRqstRspns, runs its
    ''' action, clears RequestPending and restarts PollingTimer, which PollingTimer_Tick stopped.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType
            Case 2
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6
                MBVariable.FastRqstRspns = False
                BootMode()
                RequestPending = False
                PollingTimer.Start()
            Case 8
                MBVariable.FastRqstRspns = False
                ReturnFactorySettings()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                MBVariable.FastRqstRspns = False
                RestartDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 11
                MBVariable.FastRqstRspns = False
                GetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            Case 12
                MBVariable.FastRqstRspns = False
                EnableTestMode()
                RequestPending = False
                PollingTimer.Start()

            Case 13
                MBVariable.FastRqstRspns = False
                DisableTestMode()
                RequestPending = False
                PollingTimer.Start()

            Case 14
                MBVariable.FastRqstRspns = False
                UploadInputFlag()
                RequestPending = False
                PollingTimer.Start()
        End Select

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The global loop flag is cleared before the form is disposed and the application exits.
        MBVariable.AllLoopEnable = False

        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

#End Region


    ''' <summary>
    ''' Rounds Val down to a multiple of the step FrmtVal. When the step is below 1, both values are
    ''' first scaled by 10^DigAftrPnt to work in integers. For example, Val = 3.47, FrmtVal = 0.05
    ''' and DigAftrPnt = 2 give 347 and 5; 347 Mod 5 = 2, and (347 - 2) / 100 = 3.45. A step that
    ''' scales to 0 makes the Mod fail.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim tmpVal1 As Integer
        Dim tmpVal2 As Integer
        Dim tmpLng3 As Integer
        Dim RetVal As Decimal
        Dim multval As Integer
        multval = 1
        If FrmtVal < 1 Then
            multval = CInt(10 ^ DigAftrPnt)
        End If
        tmpVal1 = CInt(Val * multval)
        tmpVal2 = CInt(FrmtVal * multval)

        tmpLng3 = (tmpVal1 Mod tmpVal2)

        RetVal = CDec((tmpVal1 - tmpLng3) / multval)
        ClmpValue = RetVal
    End Function


    ''' <summary>
    ''' Each overload clamps the value to the control's Minimum and Maximum before assigning it,
    ''' because the NumericUpDown.Value setter throws for values outside that range.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = CDec(val)
                End If
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' val is a scaled integer holding DecimalPlaces implied digits; for example, val = 125 with
    ''' DecimalPlaces = 1 is 12.5. The range check uses the scaled value. DecimalPlaces above 2
    ''' match no case, so Value is left unchanged.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim tempVal As Double
        Try
            If CDec(val) / CDec(10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            Else
                If CDec(val) / CDec(10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                    numUpDown.Value = numUpDown.Minimum
                Else
                    tempVal = val
                    Select Case numUpDown.DecimalPlaces
                        Case 0 : numUpDown.Value = CDec(tempVal)
                        Case 1 : numUpDown.Value = CDec(tempVal / 10)
                        Case 2 : numUpDown.Value = CDec(tempVal / 100)
                    End Select

                End If
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' Reads a parameter file of exactly 1612 bytes: 3 header words into MBVariable.PrmTypInfo, 801
    ''' data words into DataBuf, and a 32-bit checksum, which BinaryReader reads little-endian.
    ''' DataBuf must hold at least 801 elements. On any failure PrmTypInfo is cleared and False is
    ''' returned.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim rtrn As Boolean = False
        Dim iChkSum As Integer
        Dim binReader As BinaryReader
        Dim fls As FileStream = Nothing
        Try

            fls = New FileStream(filename, FileMode.Open, FileAccess.Read)
            binReader = New BinaryReader(fls)

            Dim chkSum As Integer = 0
            Dim tmpVal As UInt16 = 0
            iChkSum = 0
            ' 801*2 + 3*2 + 4 = 1612 bytes. Any other length is rejected before anything is read.
            If fls.Length = (801 * 2 + 3 * 2 + 4) Then
                For i As Integer = 0 To 2
                    tmpVal = binReader.ReadUInt16()
                    ' The checksum is the plain sum of all 804 words. The largest possible total,
                    ' 804 * 65535 = 52,690,140, fits in an Integer, so it cannot overflow.
                    chkSum = chkSum + tmpVal
                    MBVariable.PrmTypInfo(i) = tmpVal

                Next

                For i As Integer = 0 To 800
                    tmpVal = binReader.ReadUInt16()
                    chkSum = chkSum + tmpVal
                    DataBuf(i) = tmpVal

                Next

                ' The stored checksum must equal the sum of the header and data words. On a
                ' mismatch, the header values already copied are cleared, but DataBuf keeps the
                ' words it was given.
                If binReader.ReadUInt32 = CUInt(chkSum And &HFFFFFFFF) Then
                    rtrn = True
                Else
                    rtrn = False
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

            Else
                rtrn = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            binReader.Close()
            fls.Close()

        Catch ex As Exception
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            If fls IsNot Nothing Then fls.Close()
            Return False
        End Try
        Return rtrn
    End Function


    ''' <summary>
    ''' Writes the same layout that PrmtrsLoadToPrm expects: 3 header words from PrmTypInfo, 801
    ''' words from DataBuf, then the sum of all 804 words as a UInt32. A file written here passes
    ''' the loader's length and checksum checks. FileMode.Create overwrites an existing file.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim iChkSum As Integer
        Dim binWriter As BinaryWriter
        Dim fls As FileStream = Nothing
        Try

            fls = New FileStream(filename, FileMode.Create, FileAccess.Write)
            binWriter = New BinaryWriter(fls)

            iChkSum = 0
            For i As Integer = 0 To 2
                iChkSum = iChkSum + MBVariable.PrmTypInfo(i)
                binWriter.Write(MBVariable.PrmTypInfo(i))
            Next
            For i As Integer = 0 To 800
                iChkSum = iChkSum + DataBuf(i)
                binWriter.Write(DataBuf(i))
            Next
            binWriter.Write(CUInt(iChkSum And &HFFFFFFFF))

            binWriter.Close()
            fls.Close()

        Catch ex As Exception
            If fls IsNot Nothing Then
                Try
                    fls.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Maps DeviceType to IsDefaultPage: only type 1 gives True, and type 2 and every other value
    ''' give False.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim IsDefaultPage As Boolean
        Try

            Select Case DeviceType
                Case 1
                    IsDefaultPage = True

                Case 2
                    IsDefaultPage = False

                Case Else
                    IsDefaultPage = False

            End Select
        Catch ex As Exception
            If 1 = 0 Then MsgBox(" SetPageForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub


End Class
End Namespace
