' Runs the main D135 configuration form over Modbus. Button and menu clicks do not talk to the
' device themselves: they set RequestType and RequestPending, and the next PollingTimer tick stops
' the timer, runs the matching read or write through HandleRequest, then restarts the timer. While
' bool_ScadaDataCancel is set and the first tab is shown, the same tick reads the measurement
' registers into MBRdRegBuf and draws them on gauges and lamps. It slows its interval to 1200 ms
' after a failed or skipped read. Paired numeric boxes and sliders copy each other's value only
' while AllEvntEnb is set.
Imports System.Threading

Namespace D9001D
Partial Public Class MainFrm_D135
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the click handlers and cleared by HandleRequest after the operation runs. Only the
    ''' timer tick looks at it, so a request waits for the next tick.
    ''' </summary>
    Public RequestPending As Boolean
    ''' <summary>
    ''' Chosen operation for the pending request: 2 reads the device, 3 reads a file, 4 writes the
    ''' device, 5 writes a file, and 6 to 8 are set by the menu handlers.
    ''' </summary>
    Public RequestType As Integer


    Public Class CommSettings
        ''' <summary>
        ''' The combo-box handlers store the selected list index, not the baud rate, bit count or
        ''' parity itself. SlvAdr holds the numeric box value.
        ''' </summary>
        Public SlvAdr, BaudRate, DataBits, StopBits, Parity As Byte
    End Class
    ''' <summary>
    ''' Filled field by field as the user changes the communication controls on the form.
    ''' </summary>
    Private NewComValues As New CommSettings

    Private Structure SndTypDataPars
        Public SndTyp As Integer
        Public UnUsed As Integer
        Public AlarmLvl As Integer
        Public AlarmHnd As Integer
        Public AlarmOpn As Integer
        Public LoAlrm As Integer
        Public LoWarn As Integer
        Public HiAlrm As Integer
        Public HiWarn As Integer
    End Structure
    Private Structure INDataPars
        Public InpFunc As Integer
        Public LatchTyp As Integer
        Public AlarmTyp As Integer
        Public SmplTyp As Integer
        Public ContcTyp As Integer
        Public SwtchTyp As Integer
        Public InpDly As Integer
    End Structure

    ''' <summary>
    ''' Spins ms times through a 1 ms sleep plus DoEvents. The wait lasts at least ms milliseconds
    ''' and often longer, since a 1 ms sleep is rounded up to the system timer tick. Pumping
    ''' messages keeps the window live, but click handlers can run inside the wait. A value of 0 or
    ''' below returns at once.
    ''' </summary>
    Private Sub GUI_Wait(ByVal ms As Integer)
        Dim i As Integer
        For i = 0 To ms - 1
            Thread.Sleep(1)
            Application.DoEvents()
        Next
    End Sub
    ' Function Checks Status of In Application Programming (IAP) Sector. Bit = 0 Prog can be done.
    Private Function CheckIAP_Status(ByVal Sector As Integer) As Boolean
        Dim Var As UShort = 1
        Dim Sectors As UShort
        ' Reads holding register 10613 from the device; each bit of the returned word marks one
        ' sector.
        MBVariable.SetMBVars(10613, 1, 1)             ' 1 Glb_ReadHoldingRegisters 
        If MBVariable.Glb_ReadHoldingRegister() = 1 Then
            ' Call Successful
            Sectors = MBVariable.MBRdRegBuf(0)
            ' The sector number is masked to 0..15 so the shift stays inside the 16-bit word. For
            ' example, Sector 3 tests mask &H0008, and so does Sector 19, since 19 And 15 = 3.
            If ((Var << (Sector And &HF)) And Sectors) > 0 Then
                Return False          ' IAP Sector is READ only
            End If
            Return True
        End If
        ' A failed read is also reported as False, the same as a read-only sector.
        Return False
    End Function

    Private Sub Btn_RdFrmDev_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click

        ' Only queues the request; the next PollingTimer tick runs it through HandleRequest.
        RequestType = 2
        RequestPending = True
        MBVariable.FastRqstRspns = True


    End Sub


    Private Sub Btn_WrToDev_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click

        ' Save Current Values to Device
        RequestType = 4
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_WrToFile_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click

        ' Save Current Values to File  
        RequestType = 5
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub Btn_RdFrmFile_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click

        RequestType = 3
        RequestPending = True
        MBVariable.FastRqstRspns = True

    End Sub

    Private Sub TbCntrl_MainsCnfg_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbCntrl_MainsCnfg.SelectedIndexChanged

        Dim On_Off1 As Boolean
        Dim On_Off2 As Boolean
        Dim On_Off3 As Boolean
        Dim On_Off4 As Boolean

        ' Button states are captured before any change. On tab 0 they are written back as they
        ' were; on any other tab both read buttons are enabled and the two write buttons keep
        ' their state.
        On_Off1 = Btn_RdFrmDev.Enabled
        On_Off2 = Btn_WrToDev.Enabled
        On_Off3 = Btn_RdFrmFile.Enabled
        On_Off4 = Btn_WrToFile.Enabled

        If TbCntrl_MainsCnfg.SelectedIndex = 0 Then
            Btn_RdFrmDev.Enabled = On_Off1
            Btn_WrToDev.Enabled = On_Off2
            Btn_RdFrmFile.Enabled = On_Off3
            Btn_WrToFile.Enabled = On_Off4
        Else
            Btn_RdFrmDev.Enabled = True
            Btn_WrToDev.Enabled = On_Off2
            Btn_RdFrmFile.Enabled = True
            Btn_WrToFile.Enabled = On_Off4
        End If
    End Sub
#Region " RxD Form Settings Changed "

    Private Sub NumUpDwn_SlvAdr_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_SlvAdr.ValueChanged

        ' CByte rounds the Decimal value and throws OverflowException above 255.
        NewComValues.SlvAdr = CByte(NumUpDwn_SlvAdr.Value)

    End Sub
    Private Sub CmbBx_BaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_BaudRate.SelectedIndexChanged

        ' A SelectedIndex of -1, meaning no selection, makes CByte throw OverflowException. The
        ' same holds for the three handlers below.
        NewComValues.BaudRate = CByte(CmbBx_BaudRate.SelectedIndex)

    End Sub
    Private Sub CmbBx_DataBit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_DataBit.SelectedIndexChanged

        NewComValues.DataBits = CByte(CmbBx_DataBit.SelectedIndex)

    End Sub
    Private Sub CmbBx_Stopbit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Stopbit.SelectedIndexChanged

        NewComValues.StopBits = CByte(CmbBx_Stopbit.SelectedIndex)

    End Sub
    Private Sub CmbBx_Parity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Parity.SelectedIndexChanged

        NewComValues.Parity = CByte(CmbBx_Parity.SelectedIndex)

    End Sub

#End Region

    Private Sub NumUpDwn_TempCalibOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_TempCalibOffset.ValueChanged
        ' AllEvntEnb blocks the copy while code fills the controls. Setting TrackBar.Value from
        ' code does not raise Scroll, so the pair cannot loop. A value outside the slider's
        ' Minimum..Maximum throws ArgumentOutOfRangeException.
        If AllEvntEnb Then TrckBr_TempCalibOffset.Value = CInt(NumUpDwn_TempCalibOffset.Value)
    End Sub
    Private Sub TrckBr_TempCalibOffset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_TempCalibOffset.Scroll
        If AllEvntEnb Then NumUpDwn_TempCalibOffset.Value = TrckBr_TempCalibOffset.Value
    End Sub

    Private Sub NumUpDwn_Temperature_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Temperature.ValueChanged
        ' The slider works in tenths. For example, 23.5 in the box becomes 235 on the slider, and
        ' the Scroll handler below divides by 10 to go back.
        If AllEvntEnb Then TrckBr_Temperature.Value = CInt(NumUpDwn_Temperature.Value * 10)
    End Sub
    Private Sub TrckBr_Temperature_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Temperature.Scroll
        If AllEvntEnb Then NumUpDwn_Temperature.Value = CDec(TrckBr_Temperature.Value) / 10D
    End Sub

    Private Sub NumUpDwn_PressureSensorRange_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_PressureSensorRange.ValueChanged
        If AllEvntEnb Then TrckBr_PressureSensorRange.Value = CInt(NumUpDwn_PressureSensorRange.Value)
    End Sub
    Private Sub TrckBr_PressureSensorRange_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_PressureSensorRange.Scroll
        If AllEvntEnb Then NumUpDwn_PressureSensorRange.Value = TrckBr_PressureSensorRange.Value
    End Sub

    Private Sub NumUpDwn_PressureCalibMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_PressureCalibMin.ValueChanged
        If AllEvntEnb Then TrckBr_PressureCalibMin.Value = CInt(NumUpDwn_PressureCalibMin.Value)
    End Sub
    Private Sub TrckBr_PressureCalibMin_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_PressureCalibMin.Scroll
        If AllEvntEnb Then NumUpDwn_PressureCalibMin.Value = TrckBr_PressureCalibMin.Value
    End Sub

    Private Sub NumUpDwn_PressureCalibMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_PressureCalibMax.ValueChanged
        If AllEvntEnb Then TrckBr_PressureCalibMax.Value = CInt(NumUpDwn_PressureCalibMax.Value)
    End Sub
    Private Sub TrckBr_PressureCalibMax_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_PressureCalibMax.Scroll
        If AllEvntEnb Then NumUpDwn_PressureCalibMax.Value = TrckBr_PressureCalibMax.Value
    End Sub

    Private Sub NumUpDwn_Pressure_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Pressure.ValueChanged
        If AllEvntEnb Then TrckBr_Pressure.Value = CInt(NumUpDwn_Pressure.Value)
    End Sub
    Private Sub TrckBr_Pressure_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Pressure.Scroll
        If AllEvntEnb Then NumUpDwn_Pressure.Value = TrckBr_Pressure.Value
    End Sub

    Private Sub NumUpDwn_OilLev_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_OilLev.ValueChanged
        If AllEvntEnb Then TrckBr_OilLev.Value = CInt(NumUpDwn_OilLev.Value)
    End Sub
    Private Sub TrckBr_OilLev_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_OilLev.Scroll
        If AllEvntEnb Then NumUpDwn_OilLev.Value = TrckBr_OilLev.Value
    End Sub



    Private Sub Set24PrmDef(ByVal Val As UShort)
        Try
            Dim ReturnCode As Byte = 0
            ' Clears the write buffer so no earlier data travels with this single-register write.
            Array.Clear(MBVariable.MBWrRegBuf, 0, MBVariable.MBWrRegBuf.Length)
            MBVariable.MBRegisterDataVar = Val

            ' Targets register 24 with the value placed in MBRegisterDataVar above.
            MBVariable.SetMBVars(24, 1, 1)                      ' 2 Glb_WriteSingleRegister MBRegisterNr, SlaveNr,SetGet 

            ReturnCode = MBVariable.Glb_WriteSingleRegister()

            ' Only return code 1 gives feedback; any other code ends without a message.
            If ReturnCode = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

        Catch ex As Exception
            MsgBox("SetAllPrmDef()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetAllParametersDefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Queues the request for the timer tick in the same way the buttons do. The next two
        ' handlers use types 7 and 8.
        RequestType = 6
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub AutoSetMinPressureCalibrationValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RequestType = 7
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

    Private Sub AutoSetMaxPressureCalibrationValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RequestType = 8
        RequestPending = True
        MBVariable.FastRqstRspns = True
    End Sub

#Region "Variables"

    Public ConnectType As Integer
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer
    Public DeviceType As Integer

    ''' <summary>
    ''' Also the oil alarm slider's maximum (percent) and the write progress bar's end.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100

    ''' <summary>
    ''' Declared here; no member of this file reads or writes it.
    ''' </summary>
    Private FileSaveTime As DateTime

    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the UI thread and never overlaps the click handlers.
    ''' </summary>
    Public WithEvents PollingTimer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Set by ScadaStop; the timer keeps running until the next tick sees this flag and calls
    ''' SetStopParam.
    ''' </summary>
    Public PollCancel As Boolean = False
    Public PollStatus As Boolean = False
    Public ScanModeActive As Boolean = False
    Public CnfgPrmPathStr As String = ""
    Public FirstTimeDataReady As Boolean = False
    Public ReadSequenceSuccesfullyDone As Boolean = False
    Public bool_ScadaDataCancel As Boolean = False
    Public DeviceIsWriteable As Boolean = False
    ''' <summary>
    ''' Declared next to NewComValues; no member of this file fills it.
    ''' </summary>
    Private DeviceComValues As New CommSettings

#End Region

    Private Sub MainFrmm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Each step has its own Try, so a failure in ScadaStop still lets the timer stop.
        Try
            ScadaStop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PollingTimer.Stop()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MainFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Shows the connection window again when this form closes.
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Hands the timer to MainControlModule, so code there can reach this form's timer.
        MainControlModule.PollingTimer = PollingTimer
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height
        ' Both write buttons start disabled and are only enabled after data has been loaded, as in
        ' the offline branch below.
        Btn_WrToDev.Enabled = False
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = False
        PollStatus = False
        ' The image arrays must be filled before the status labels below are handed to MBVariable,
        ' since those labels show the LED images.
        InitConImage()
        InitProgStsLed()
        MBVariable.AllEvntEnb = True
        MBVariable.FastRqstRspns = False
        ' Starts on tab 1, so the tick does not read measurements until the user selects tab 0.
        TbCntrl_MainsCnfg.SelectedIndex = 1
        ' Registers the status-bar labels and progress bar with MBVariable, so the shared Modbus
        ' code can update them.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr
        If MBVariable.workOfflineD500 = True Then       'a .prm the connection window read into MBRdRegBuf
            SetConfgPrgPrm()
            Btn_WrToFile.Enabled = True
            PollingTimer.Enabled = True                 'the requests of the buttons run on its tick
            MBVariable.workOfflineD500 = False
        End If
        Remote_Connect()
    End Sub

    Private Sub InitConImage()
        ' Index 0 holds the COM image, 1 the TCP image and 2 the USB image.
        ReDim MBVariable.CnctTypImg(2)
        MBVariable.CnctTypImg(0) = My.Resources.ComCnct
        MBVariable.CnctTypImg(1) = My.Resources.TcpCnct
        MBVariable.CnctTypImg(2) = My.Resources.UsbCnct
        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    Private Sub InitProgStsLed()
        Try
            ' The LED images come in off/on pairs: green 0/1, yellow 2/3, red 4/5. GetMeasurements
            ' picks from these indexes. Any exception is swallowed, so a failed resource load
            ' leaves the later slots as Nothing.
            ReDim MBVariable.PrgStsLedImg(5)
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn
            TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
            ReDim MBVariable.AlrmImg(1)
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed
        Catch ex As Exception
        End Try
    End Sub

    Public Function FindDevice() As String
        Try
            Dim _RtrnStr As String = "DeviceNotFound"
            ' Reads holding register 10609, which holds the device ID word.
            SetMBVars(10609, 1, 1)
            If Glb_ReadHoldingRegister() = 1 Then
                ' Only an exact &HD135 counts as found. Any other word, or a failed read, leaves
                ' "DeviceNotFound".
                If MBVariable.MBRdRegBuf(0) = &HD135 Then
                    MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                    _RtrnStr = "Device ID: D135"
                End If
            End If
            TlStrpLbl1_DeviceID.Text = _RtrnStr
            Return _RtrnStr
        Catch ex As Exception
            If False Then MsgBox("MainFrm_D135/FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' On an exception the function returns an empty string and the status label keeps its
            ' old text.
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads ModBusRam.DPR135's measurement registers, PressureValue to OilLevelAlarmStatus, into
    ''' words 0 to 6 and shows them on the measurement page. Any status but 1 leaves the page as it was.
    ''' </summary>
    Public Function GetScadaData() As Byte
        Try
            Dim _RdStus As Byte = 0
            ' The buffer is cleared first so a short or failed read cannot leave old words for
            ' GetMeasurements.
            Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
            SetMBVars(ModBusRam.DPR135.PressureValue, 7, 1)
            _RdStus = Glb_ReadHoldingRegister()
            If _RdStus = 1 Then
                GetMeasurements()
            End If
            ' The tick tests this status: 0, 3 and 255 slow the timer to 1200 ms. An exception
            ' also returns 0.
            Return _RdStus
        Catch ex As Exception
            If False Then MsgBox("GetScadaData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Pressure in mBar as its alarm level, shown in bar on the 0 to 10 dial; temperature in signed
    ''' tenths of a degree as its alarm level (register 12); oil level in percent. The relay lamp is
    ''' green, the alarm lamps red, lit while their register is not 0.
    ''' </summary>
    Public Sub GetMeasurements()
        ' "/" gives a Double in Visual Basic, so 2500 mBar shows as 2.5, not 2.
        AquaGaugePressure.Value = CSng(MBRdRegBuf(0) / 1000)
        ' For example, a raw word of 65286 becomes 65286 - 65536 = -250, which shows as -25.0
        ' degrees.
        AquaGaugeTemp.Value = CSng(Convert_MBUshortToInt16(MBRdRegBuf, 1) / 10)
        AquaGaugeOilLevel.Value = MBRdRegBuf(2)
        ' The relay lamp uses green off/on (indexes 0/1); the three alarm lamps use red off/on
        ' (indexes 4/5).
        PctBx_RelayStts.BackgroundImage = MBVariable.PrgStsLedImg(If(MBRdRegBuf(3) <> 0, 1, 0))
        PctBx_PressAlrm.BackgroundImage = MBVariable.PrgStsLedImg(If(MBRdRegBuf(4) <> 0, 5, 4))
        PctBx_TempAlrm.BackgroundImage = MBVariable.PrgStsLedImg(If(MBRdRegBuf(5) <> 0, 5, 4))
        PctBx_OilLevAlrm.BackgroundImage = MBVariable.PrgStsLedImg(If(MBRdRegBuf(6) <> 0, 5, 4))
    End Sub

    ''' <summary>
    ''' Reads the 16-bit word as two's complement. For example, 32768 gives -32768 and 65535 gives
    ''' -1, while 0..32767 pass unchanged.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, ByVal indx As Integer) As Double
        Dim val As UInt16 = rdReg(indx)
        If val > 32767 Then
            Return CInt(val) - 65536
        End If
        Return val
    End Function

    Public Function ScadaStart() As Byte
        Try
            ' Polling starts only while a connection is up. Without one, the status label asks the
            ' user to check the connection.
            If (ConnectStatus) Then
                ' The device ID is refreshed on the status bar; the returned text is not checked
                ' here.
                FindDevice()
                ' Restores the configured poll interval, undoing any 1200 ms slowdown set by
                ' earlier ticks.
                PollingTimer.Interval = MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = MainControlModule.languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ' Returns 1 whether or not polling was started; 0 comes only from an exception.
            Return 1
        Catch ex As Exception
            If False Then MsgBox("MainFrm_D135/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    Public Sub ScadaStop()
        ' Stopping is deferred: only flags are set here, and the timer is disabled by SetStopParam
        ' on its next tick.
        PollCancel = True
        ScanModeActive = False
    End Sub

    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim rlst As Byte
        ' Measurements are read only while bool_ScadaDataCancel is set and the first tab is shown.
        If (bool_ScadaDataCancel And (TbCntrl_MainsCnfg.SelectedIndex = 0)) Then
            rlst = GetScadaData()
        End If
        ' When the read is skipped, rlst keeps its default 0, so the interval is set to 1200 ms in
        ' that case too. Status 1 leaves the interval unchanged.
        If ((rlst = 0) Or (rlst = 3) Or (rlst = 255)) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' The cancel check comes after the poll, so the tick that sees PollCancel may still run
        ' one read.
        If (PollCancel) Then
            SetStopParam()
        End If
        ' A pending request runs even after a cancel. HandleRequest's Start then enables the timer
        ' that SetStopParam has just disabled.
        If (RequestPending) Then
            PollingTimer.Stop()                         'dialogs in the requests pump messages; a live timer would tick into them
            HandleRequest()
        End If
    End Sub

    Private Sub HandleRequest()
        Select Case RequestType
            Case 2
                ' FastRqstRspns, set True by the click handlers, is cleared before each operation
                ' runs.
                FastRqstRspns = False
                ReadFromDevice()
            Case 3
                FastRqstRspns = False
                ReadFromFile()
            Case 4
                FastRqstRspns = False
                WriteToDevice()
            Case 5
                FastRqstRspns = False
                WriteToFile()
        End Select
        ' Any other RequestType runs no operation. The flag is still cleared and the timer
        ' restarted, so the tick resumes at its current interval.
        RequestPending = False
        PollingTimer.Start()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' AllLoopEnable is cleared before Dispose. Dispose raises Disposed, which stops polling
        ' and the timer before the application exits.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Int32)
        ' The Int32 and UInt16 overloads widen to Decimal and pass the same control on to the
        ' clamping overload.
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As UInt16)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As System.Windows.Forms.NumericUpDown, ByVal val As Decimal)
        ' Values outside the box's range are held at its ends; NumericUpDown.Value would throw.
        Try
            ' For example, with a range of 0..100, a value of 150 sets 100 and a value of -5 sets
            ' 0.
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
