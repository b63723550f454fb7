' Runs the main window of a Modbus monitor for a D10 device. On load it hands status widgets to
' the shared MBVariable state, then either loads an offline parameter file or connects to the
' remote device. A polling timer drives the cycle: each tick may read 38 monitoring registers and
' the alarm register through MBVariable.SetMBVars and Glb_ReadHoldingRegister, fill the
' measurement and alarm labels, then run any queued request. A click handler queues work by
' setting RequestType and RequestPending, and the next tick stops the timer, runs the action
' through HandleRequest and restarts it. MBRdRegBuf is one shared read buffer, which GetScadaData
' and ReadAlarms clear before reading. Parameter sets are stored as fixed 88-byte binary files
' with a word-sum checksum.
Imports System.IO.Ports
Imports System.IO
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D10
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the MBVariable status labels, LEDs and progress bar are handed over
    ''' before PollingTimer is enabled, so any Modbus code the timer triggers already has its
    ''' widgets to update.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainControlModule.PollingTimer = PollingTimer
        SetFrameSize()
        HideUnUsedObj()
        PollStatus = False
        InitConImage()
        InitProgStsLed()
        MBVariable.AllEvntEnb = True  'enable all buttons
        MBVariable.FastRqstRspns = False  'to get fast reponse when communication is possible in delay or slow polling
        ' PollingTimer_Tick only polls when this tab control is on index 0, so starting on index 1
        ' means no measurement reads happen until the user switches tabs.
        TbCntrl_MainsCnfg.SelectedIndex = 1
        MBVariable.StateDataReady = TlStrpLbl6_ConSts 'Data Ready Led 
        MBVariable.StateLabel = TlStrpLbl1_DataSts   'Data Status Label in SetVisibility
        MBVariable.StateLedRx = TlStrpLbl2_ConSts 'Led to show Status of Remote  Data Reply
        MBVariable.StateLedTx = TlStrpLbl4_ConSts 'Led to show Status of Remote Data Request
        MBVariable.StateProgress = TlStrpPrgrssBr ' progress bar to show read-write regiters bytes
        PollingTimer.Enabled = True
        If MBVariable.workOfflineD500 Then 'Read data from file
            SetConfgPrgPrm()  'read data from  file(workoffline.dat) in the buffer MbAllValue
            Btn_RdFrmFile.Enabled = True 'Read registers data from file
            Btn_WrToFile.Enabled = True       'Write Register data to file
            Btn_RdFrmDev.Enabled = False 'Read Register data Enable only After connection
            ' Clearing the flag after the single file load keeps WorkOffLineBuffOp from reloading
            ' the buffer unless the flag is set true again.
            MBVariable.workOfflineD500 = False
        Else 'Read data  from Remote  
            Remote_Connect() 'Procedure to connect remote

        End If
    End Sub

    ''' <summary>
    ''' Reloads the offline buffer only while workOfflineD500 is still true; once Main_Load has
    ''' cleared it, this does nothing.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If MBVariable.workOfflineD500 = True Then
            SetConfgPrgPrm()  'read data from  file(workoffline.dat) in the buffer MbAllValue
        End If
    End Sub

    Private Sub SetFrameSize()

        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height

    End Sub

    Private Sub HideUnUsedObj()

        ' Main_Load's offline branch later overrides this starting state, enabling writing to file
        ' and disabling reading from the device.
        Btn_WrToDev.Enabled = False
        Btn_RdFrmDev.Enabled = True
        Btn_RdFrmFile.Enabled = True
        Btn_WrToFile.Enabled = False
    End Sub

    Private Sub InitConImage()
        ' Three slots, index 0 to 2, hold the connection-type icons in the order ComCnct, TcpCnct,
        ' UsbCnct, so code that picks an icon by index must follow this order.
        MBVariable.CnctTypImg = New Bitmap(2) {}
        MBVariable.CnctTypImg(0) = My.Resources.ComCnct
        MBVariable.CnctTypImg(1) = My.Resources.TcpCnct
        MBVariable.CnctTypImg(2) = My.Resources.UsbCnct
        TlStrpLbl_CnctType.BackColor = Color.Transparent
        TlStrpLbl_CnctType.BackgroundImageLayout = ImageLayout.Zoom

    End Sub

    Private Sub InitProgStsLed()
        Dim ex As Exception


        ' Any failure loading a resource is swallowed silently, leaving the remaining array slots
        ' as Nothing.
        Try

            ' Six LED images are kept as Off/On pairs per colour, so index 0 (GrnLedGrnOff) is the
            ' image placed on the three connection-status labels below.
            MBVariable.PrgStsLedImg = New Bitmap(5) {}
            MBVariable.PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            MBVariable.PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            MBVariable.PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            MBVariable.PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            MBVariable.PrgStsLedImg(4) = My.Resources.RedLedRedOff
            MBVariable.PrgStsLedImg(5) = My.Resources.RedLedRedOn
            TlStrpLbl2_ConSts.BackgroundImage = DirectCast(MBVariable.PrgStsLedImg(0), Image)
            TlStrpLbl4_ConSts.BackgroundImage = DirectCast(MBVariable.PrgStsLedImg(0), Image)
            TlStrpLbl6_ConSts.BackgroundImage = DirectCast(MBVariable.PrgStsLedImg(0), Image)
            MBVariable.AlrmImg = New Bitmap(1) {}
            MBVariable.AlrmImg(0) = My.Resources.Warn
            MBVariable.AlrmImg(1) = My.Resources.WarnRed

        Catch ex
        End Try

    End Sub



    ''' <summary>
    ''' Reads one register at &amp;H2971 and reports "Device ID: D10" only when the read returns
    ''' completion code 1 and the word equals &amp;HD10D; every other outcome yields
    ''' "DeviceNotFound". That text is also shown on the status strip, except when an exception
    ''' escapes to the outer catch, where the label is left unchanged and an empty string is
    ''' returned.
    ''' </summary>
    Function FindDevice() As String
        Dim ex As Exception
        Dim devstr As String
        Try

            devstr = ""

            ' this is the read-only portion of the D10's register address space
            MBVariable.SetMBVars(&H2971US, 1, 1)
            If (MBVariable.Glb_ReadHoldingRegister = 1) Then
                If (MBVariable.MBRdRegBuf(0) = &HD10DUS) Then   ' 0xD10D means that this is a D10
                    Try
                        ' The matched ID word is stored in DevTypInfo(0); if that store throws,
                        ' the device is reported as not found.
                        MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)  'Device Name and Version
                        devstr = "Device ID: D10"
                    Catch ex
                        devstr = "DeviceNotFound"
                    End Try
                Else
                    devstr = "DeviceNotFound"
                End If
            Else
                devstr = "DeviceNotFound"
            End If
            TlStrpLbl1_DeviceID.Text = devstr    'Device ID display on status strip
            Return devstr

        Catch ex
            If False Then
                MsgBox("MainFrm_D10/FindDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Returns the completion code of the monitoring read, where 1 means success; an exception
    ''' returns 0, which PollingTimer_Tick treats as a failed poll.
    ''' </summary>
    Function GetScadaData() As Byte
        Dim MbCntState As Byte
        Dim ex As Exception
        Try


            MbCntState = 0 'Modbus Completion Code


            ' Clearing first means a failed or short read leaves zeros rather than the previous
            ' cycle's values in the buffer.
            System.Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

            ' Asks for 38 registers starting at &H2802; GetMeasurements then reads buffer offsets
            ' 0 to 37, so the buffer must hold at least 38 words.
            MBVariable.SetMBVars(&H2802US, 38, 1) 'monitoring registers

            MbCntState = MBVariable.Glb_ReadHoldingRegister()

            If MbCntState = 1 Then 'Modbus ReadHolding complete successfully
                ' GetMeasurements must run before ReadAlarms, because ReadAlarms clears and reuses
                ' the same MBRdRegBuf for the alarm register.
                GetMeasurements()

                'Read alarms register
                ReadAlarms()

            Else
                ' On a failed read over connection type 4 the serial port is closed, given
                ' MBPollTimeMin milliseconds to settle, then reopened; if Open throws, the catch
                ' returns 0.
                If MBVariable.ConnectionDataPack.ConnectionType = 4 Then 'USB
                    If MBVariable.MBSerPort.IsOpen Then
                        MBVariable.MBSerPort.Close()
                        System.Threading.Thread.Sleep(MBPollTimeMin)
                    End If

                    MBVariable.MBSerPort.Open()
                End If

            End If

            Return MbCntState

        Catch ex
            If False Then
                MsgBox("GetScadaData() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Turns the raw words left in MBRdRegBuf by the &amp;H2802 read into label text. Unsigned
    ''' values take two words, low word first, through Convert_MBUshortToUint32; signed values take
    ''' one word through Convert_MBUshortToInt16; each is then divided by the scale for its unit.
    ''' </summary>
    Sub GetMeasurements()

        Dim conversion_factor As Double = 0

        ' Example: words 0 and 1 holding 23012 and 0 combine to 23012, which divided by 100 shows
        ' "230.12 V".
        Lbl_Gen_Val_V_L1N.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0) / 100 & " V" ' (2 bytes as single value)
        Lbl_Gen_Val_V_L2N.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 2) / 100 & " V" ' (2 bytes as single value)
        Lbl_Gen_Val_V_L3N.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 4) / 100 & " V" ' (2 bytes as single value)

        Lbl_Gen_Val_V_L12.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 32) / 100 & " V" ' (2 bytes as single value)
        Lbl_Gen_Val_V_L21.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 34) / 100 & " V" ' (2 bytes as single value)
        Lbl_Gen_Val_V_L31.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 36) / 100 & " V" ' (2 bytes as single value)

        ' Power values are divided by 1000, so a raw 15250 shows as 15.25 kW.
        Lbl_Mains_Val__kW_ACT.Text = ((Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 25) / 1000)).ToString & " kW" ' (2 bytes as single value)
        Lbl_Mains_Val_kVAr_RCT.Text = ((Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 27) / 1000)).ToString & " kVar" ' (2 bytes as single value)
        Lbl_Mains_Val_kVA_APR.Text = ((Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 29) / 1000)).ToString & " kVA" ' (2 bytes as single value)
        ' Power factor is one signed word over 1000, so a raw 65036 reads as -500 and shows -0.5.
        Lbl_Mains_Val_PFC.Text = ((Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 31) / 1000)).ToString ' (2 bytes as single value)
        Lbl_Mains_Val__V_VLT.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 6) / 10 & " V" ' (2 bytes as single value)
        Lbl_Mains_Val__A_CUR.Text = Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 8) / 100 & " A" ' (2 bytes as single value)
        Lbl_Mains_Val__A_ECR.Text = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 11) / 100 & " A" ' (2 bytes as single value)
        Lbl_Mains_Val__Hz_FRQ.Text = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 10) / 100 & " Hz" ' (2 bytes as single value)

        ' Temp1 is shown as the raw signed word with no scaling, while Temp2 is divided by 100.
        Lbl_Engine_Val_Temp1.Text = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 12) & " °C" ' (2 bytes as single value)
        Lbl_Engine_Val_Temp2.Text = Convert_MBUshortToInt16(MBVariable.MBRdRegBuf, 13) / 100 & " °C" ' (2 bytes as single value)

    End Sub

    ''' <summary>
    ''' Issues a second one-register read at &amp;H2813 and, on completion code 1, lists the set
    ''' alarm bits in Lbl_Alarm_Val_Alarm; on any other code the label keeps its previous text.
    ''' </summary>
    Private Sub ReadAlarms()

        ' clear the read buffer and sets the bits of interest for the alarms.  report on them accordingly (this is per the D10 register map)
        System.Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

        MBVariable.SetMBVars(&H2813US, 1, 1) ' alarm status register

        Dim x As Integer = MBVariable.Glb_ReadHoldingRegister()
        If x = 1 Then
            Dim M_AlmSts As UInt32

            ' Combines buffer words 0 and 1 into the 32-bit alarm mask, with word 1 as the high
            ' half.
            M_AlmSts = Convert.ToUInt32(Convert_MBUshortToUint32(MBVariable.MBRdRegBuf, 0))
            Lbl_Alarm_Val_Alarm.Text = Resolve_EventAlarm(M_AlmSts) + vbCrLf


        End If

    End Sub

    ''' <summary>
    ''' Builds one bullet line per set bit, in ascending bit order, using the bit number as the
    ''' index into strD10_Alarm and skipping the 255 fillers. Example: AlarmBits 5 sets bits 0 and
    ''' 2, giving the texts at indexes 0 and 2; a mask of 0 returns an empty string.
    ''' </summary>
    Private Function Resolve_EventAlarm(AlarmBits As UInt32) As String
        Dim devstring As String = ""
        Dim bitmapIndexArray() As Integer

        bitmapIndexArray = Convert_BitmapIndexIntArray(AlarmBits)

        For i As Integer = 0 To bitmapIndexArray.Length - 1
            If bitmapIndexArray(i) <> 255 Then
                devstring = devstring & "●" & strD10_Alarm(bitmapIndexArray(i)) & vbCrLf
            End If
        Next

        Return devstring
    End Function

    ''' <summary>
    ''' Returns a 32-slot array whose leading slots hold the numbers of the set bits in ascending
    ''' order and whose other slots hold 255. For val = &amp;H80000001 the result starts 0, 31,
    ''' followed by 30 slots of 255.
    ''' </summary>
    Private Function Convert_BitmapIndexIntArray(val As UInt32) As Integer()
        Dim BitmapIntArray(31) As Integer
        Dim ctr As Integer
        Dim index As Integer
        Dim bit As UInt32

        For i As Integer = 0 To 31
            BitmapIntArray(i) = 255

        Next

        ctr = 0
        bit = 1
        For index = 0 To 31
            ' Shifting 1UI keeps the mask unsigned, so bit 31 gives &H80000000 rather than a
            ' negative Integer.
            bit = (1UI << index)
            If (val And bit) > 0 Then
                BitmapIntArray(ctr) = index
                ctr = ctr + 1
            End If

        Next

        Return BitmapIntArray
    End Function

    ''' <summary>
    ''' Joins two consecutive registers into one unsigned value, word indx as the low half and
    ''' indx+1 as the high half, returned as Double for scaling. Example: words 0 and 1 give 65536;
    ''' indx+1 must lie inside the array or an IndexOutOfRangeException is thrown.
    ''' </summary>
    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UInt16, indx As Integer) As Double
        Dim tmp32 As UInt32
        Dim val As UInt16
        Dim val2 As UInt16
        Dim tmp32_2 As UInt32

        val = rdReg(indx + 1)
        tmp32 = Convert.ToUInt32(val) << 16

        val2 = rdReg(indx)
        tmp32_2 = Convert.ToUInt32(val2)

        Convert_MBUshortToUint32 = tmp32 Or tmp32_2

    End Function

    ''' <summary>
    ''' Reads one register as a two's-complement 16-bit value: 65535 becomes -1, 32768 becomes
    ''' -32768 and 32767 stays 32767.
    ''' </summary>
    Private Function Convert_MBUshortToInt16(ByRef rdReg() As UInt16, indx As Integer) As Double
        Dim val As UInt16

        val = rdReg(indx)

        If val > 32767 Then
            Convert_MBUshortToInt16 = val - 65536
        Else
            Convert_MBUshortToInt16 = val
        End If
    End Function

    ''' <summary>
    ''' Takes the start time in ticks, measures the elapsed milliseconds (a tick is 100 ns, hence
    ''' /10000) and returns what remains of the target period MBPollTimeVar. Example: a 500 ms
    ''' target with 120 ms elapsed gives 380; elapsed time over the target, or a remainder below 20
    ''' ms, falls back to MBPollTimeMin. An exception returns 1200.
    ''' </summary>
    Function CalcPollTmrInterval(tck As Int64) As Integer
        Dim PollInt As Integer
        Dim exec_time As Double
        Dim ex As Exception
        Try
            PollInt = MBPollTimeMin 'Polling Cycle

            tck = Now.Ticks - tck
            exec_time = tck / 10000
            '**** Auto Adjust of polling
            If exec_time > MBVariable.MBPollTimeVar Then
                PollInt = MBPollTimeMin
            Else
                If (MBVariable.MBPollTimeVar - exec_time) < 20 Then
                    PollInt = MBPollTimeMin
                Else
                    ' Assigning the Double difference to an Integer rounds it to a whole number of
                    ' milliseconds.
                    PollInt = MBVariable.MBPollTimeVar - exec_time
                End If
            End If

            Return PollInt


        Catch ex
            If False Then
                MsgBox("CalcPollTmrInterval() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 1200
        End Try
    End Function

    ''' <summary>
    ''' Starts polling only when MBVariable.ConnectStatus is set: it refreshes the device ID, sets
    ''' the timer period to MBPollTimeVar and raises the poll flags. Without a connection it only
    ''' shows a message and clears ScanModeActive. Both paths return 1; only an exception returns 0.
    ''' </summary>
    Function ScadaStart() As Byte
        Dim ex As Exception
        Dim error_state As Byte

        Try
            error_state = 0
            If MBVariable.ConnectStatus Then
                FindDevice()

                'Enable Polling timer to get data from device

                PollingTimer.Interval = MBVariable.MBPollTimeVar

                ' PollCancel must be cleared before the timer is enabled, or the first tick would
                ' stop polling again through SetStopParam.
                PollCancel = False


                PollStatus = True

                PollingTimer.Enabled = True


                ScanModeActive = True
                MBVariable.SimButEnb = True


            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!") '"Connection is not active! "

                ScanModeActive = False
            End If

            error_state = 1
            Return error_state

        Catch ex
            If 0 Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Only raises PollCancel; the timer itself is disabled on its next tick, when
    ''' PollingTimer_Tick sees the flag and calls SetStopParam.
    ''' </summary>
    Sub ScadaStop()

        PollCancel = True

        ScanModeActive = False

    End Sub

    Private Sub SetStopParam()
        'Disable Poll Timer
        PollingTimer.Enabled = False
        PollStatus = False

        'Send scan mode off 
        ScanModeActive = False


    End Sub

    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer, each MBPollTimeMin milliseconds long, while
    ''' Application.DoEvents keeps the form responsive; other handlers, including PollingTimer_Tick,
    ''' can run during the wait. A count of 0 or less returns at once.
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

    Private Sub DelayTimer_Tick(sender As System.Object, e As System.EventArgs) Handles DelayTimer.Tick
        ' Counts down once per tick; Delay100ms leaves its loop when the count reaches 0, and the
        ' timer also stops itself if the count drops below 0.
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs one poll cycle: an optional measurement read, a back-off on failure, the stop check,
    ''' then any pending button request, in that order.
    ''' </summary>
    Private Sub PollingTimer_Tick(sender As System.Object, e As System.EventArgs) Handles PollingTimer.Tick
        Dim statusScadaData As Byte 'variable for Modbus polling response
        'MbCntState should be reinitialised value when is equal max value
        'it is used from all procedures , to solve contention problem
        If True = bool_ScadaDataCancel And TbCntrl_MainsCnfg.SelectedIndex = 0 Then
            statusScadaData = GetScadaData()
        End If

        ' Codes 0, 3 and 255 slow the timer to 1200 ms; because a skipped read also leaves 0,
        ' ticks without a read run at 1200 ms too.
        If statusScadaData = 0 Or statusScadaData = 3 Or statusScadaData = 255 Then    ' Modbus polling complete unsuccessfully
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        If PollCancel Then   'Cancel Modbus polling
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        'service all the button requests
        If RequestPending Then
            ' The timer is stopped while the request runs so no tick can start in the middle of
            ' it; HandleRequest starts it again.
            PollingTimer.Stop()

            HandleRequest()
        End If

    End Sub

    ''' <summary>
    ''' Dispatches the pending action for RequestType 2 to 10. Each case clears the FastRqstRspns
    ''' that the click handler set, runs the action synchronously, clears RequestPending and
    ''' restarts the timer; any other RequestType leaves RequestPending set and the timer stopped.
    ''' </summary>
    Private Sub HandleRequest()
        'button requests arrive here after they have been flagged in RequestType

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
            Case 7
                MBVariable.FastRqstRspns = False
                ResetPIDAndDevicState()
                RequestPending = False
                PollingTimer.Start()
            Case 8
                MBVariable.FastRqstRspns = False
                ReturnFactorySettings()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                MBVariable.FastRqstRspns = False
                ResetAlarms()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                MBVariable.FastRqstRspns = False
                RestartDevice()
                RequestPending = False
                PollingTimer.Start()
        End Select
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cuts Val toward zero to a multiple of FrmtVal, scaling both to integers with DigAftrPnt
    ''' decimals when FrmtVal is below 1. Example: Val 12.37, FrmtVal 0.05 and 2 digits give 1237
    ''' Mod 5 = 2, so 1235 / 100 = 12.35; with FrmtVal 5, Val 17 gives 15. A FrmtVal that scales to
    ''' 0 makes Mod throw DivideByZeroException.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        Dim div As Integer
        Dim [rem] As Integer

        div = 1

        If FrmtVal < 1 Then
            div = System.Math.Pow(10, DigAftrPnt)
        End If

        Dim ta As Integer = (Val * div)
        Dim tb As Integer = (FrmtVal * div)

        [rem] = ta Mod tb
        ClmpValue = (ta - [rem]) / div

    End Function

    ''' <summary>
    ''' Clamps val into the control's Minimum..Maximum before assigning, since NumericUpDown.Value
    ''' throws on out-of-range values; any exception that still occurs is swallowed. Example: val
    ''' 250 with Maximum 100 sets 100.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same clamp for Integer values; -5 against a Minimum of 0 sets 0.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same clamp for UInt16 register values.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same clamp for Decimal values, which keep their fractional part.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' val is a raw scaled integer, so 1234 becomes 12.34 when DecimalPlaces is 2. The range check
    ''' compares the value as shown, and an out-of-range value sets the bound it passes. DecimalPlaces
    ''' above 2 leave an in-range Value unchanged.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Dim tmpVal As Double
        Dim ex As Exception
        Try

            If val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                ' For DecimalPlaces 1 a raw 57 is set as 5.7.
                tmpVal = val
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = tmpVal
                    Case 1
                        numUpDown.Value = tmpVal / 10
                    Case 2
                        numUpDown.Value = tmpVal / 100
                End Select
            End If

        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Loads an 88-byte parameter file: three type words into MBVariable.PrmTypInfo, 39 parameter
    ''' words into DataBuf, then a 32-bit checksum that must equal the sum of those 42 words, all
    ''' read little-endian by BinaryReader. Returns True only when the length and the checksum
    ''' match; on any failure PrmTypInfo is cleared and a message is shown.
    ''' </summary>
    Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim BinReader As BinaryReader
        Dim CheckSumVal As Integer
        Dim CheckSumValFile As Integer
        Dim TmpVal As UInt16
        Dim FStream As FileStream
        Dim LenghtFile As Integer
        Dim Index As Integer
        Dim AllOK As Boolean

        Try

            AllOK = False

            'Open File For Binary Input
            FStream = New FileStream(filename, FileMode.Open, FileAccess.Read)
            BinReader = New BinaryReader(FStream)

            'Initialize Checksum
            CheckSumVal = 0
            TmpVal = 0
            CheckSumValFile = 0
            'Read Prm Type Info
            If FStream.Length <> 88 Then

                AllOK = False
                Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)

            Else
                For Index = 0 To 2
                    TmpVal = BinReader.ReadUInt16()
                    CheckSumVal = CheckSumVal + TmpVal
                    'Ripartizione in Word
                    MBVariable.PrmTypInfo(Index) = TmpVal
                Next

                'Read Parameters
                For Index = 0 To 38
                    TmpVal = BinReader.ReadUInt16()
                    CheckSumVal = CheckSumVal + TmpVal
                    'Suddivisione in Word
                    DataBuf(Index) = TmpVal
                Next

                'Read Checksum from File
                If BinReader.ReadUInt32() = Convert.ToUInt32(CheckSumVal And &HFFFFFFFF) Then
                    AllOK = True
                Else
                    AllOK = False
                    Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
                    MsgBox("Fileiswrongorcorrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If

            End If
            BinReader.Close()
            FStream.Close()

            Return AllOK

        Catch ex As Exception
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            ' If the file could not be opened, FStream is still Nothing, so only an opened stream
            ' is closed here.
            If FStream IsNot Nothing Then FStream.Close()
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Writes the three PrmTypInfo words, the 39 DataBuf words and their summed checksum in the
    ''' order PrmtrsLoadToPrm reads them; FileMode.Create replaces any existing file. Returns False
    ''' and shows the error message if opening or writing fails.
    ''' </summary>
    Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim BinWrite As BinaryWriter
        Dim CheckSumVal As Integer
        Dim FStream As FileStream = Nothing
        Dim LenghtFile As Long
        Dim Index As Integer
        Dim ex As Exception

        Try

            'Open File For Binary Output
            FStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            BinWrite = New BinaryWriter(FStream)

            'Initialize Checksum
            CheckSumVal = 0

            LenghtFile = FStream.Length
            'Write Prm Type Info

            For Index = 0 To 2
                CheckSumVal = CheckSumVal + MBVariable.PrmTypInfo(Index)
                BinWrite.Write(MBVariable.PrmTypInfo(Index))
            Next

            LenghtFile = FStream.Length
            'Write Parameters
            For Index = 0 To 38
                CheckSumVal = CheckSumVal + DataBuf(Index)
                BinWrite.Write(DataBuf(Index))
            Next

            LenghtFile = FStream.Length
            'Write Checsum
            BinWrite.Write(Convert.ToUInt32(CheckSumVal And &HFFFFFFFF))

            LenghtFile = FStream.Length

            BinWrite.Close()
            FStream.Close()

        Catch ex
            If FStream IsNot Nothing Then
                Try
                    FStream.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Maps DeviceType to AllOk: 1 gives True, while 2 and every other value give False.
    ''' </summary>
    Private Sub SetPageForDevice()
        Dim AllOk As Boolean
        Dim ex As Exception

        Try

            Select Case DeviceType
                Case 1
                    '----------------------------------------
                    'Generator Controller
                    '---------------------------------------
                    AllOk = True
                Case 2
                    'Mains Controller
                    AllOk = False
                Case Else
                    AllOk = False
            End Select

        Catch ex
            If 0 Then
                MsgBox(" SetPageForDevice()  : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' For COM and TCP the bar maximum is BlckCnt*Cfc. For USB the bytes are split into packets of
    ''' 28 (&amp;H1C) for reads or 26 (&amp;H1A) for writes. With the defaults, 64*32 = 2048 bytes
    ''' leave a remainder of 4 after dividing by 28, so the maximum becomes (73+1)*1 = 74. If the
    ''' bytes fit in one packet, val stays 0.
    ''' </summary>
    Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim val As Integer

        If sts Then

            ' A ConnectType outside 0 to 2 leaves val at 0, giving an empty bar.
            Select Case ConnectType
                Case 0, 1 'COM_TCP
                    val = BlckCnt * Cfc
                Case 2 'USB
                    Dim BytCnt As Integer
                    BytCnt = RegCnt * BlckCnt
                    If RdWr = 0 Then
                        MBVariable.UsbMaxDataSize = &H1C
                    Else
                        MBVariable.UsbMaxDataSize = &H1A
                    End If
                    If BytCnt > MBVariable.UsbMaxDataSize Then
                        ' CByte throws OverflowException once the packet count passes 255, which
                        ' for reads means more than 7140 bytes (255 packets of 28).
                        val = CByte(BytCnt \ MBVariable.UsbMaxDataSize) * Cfc
                        If (BytCnt Mod MBVariable.UsbMaxDataSize) > 0 Then
                            val = CByte((BytCnt \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                        End If
                    End If
            End Select

            MBVariable.PrgrsBarCnt = 0
            TlStrpPrgrssBr.Maximum = val
            TlStrpPrgrssBr.Value = 0
            TlStrpPrgrssBr.Visible = True
        Else
            TlStrpPrgrssBr.Visible = False
            TlStrpPrgrssBr.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Queues RequestType 10, which HandleRequest runs as RestartDevice on the next polling tick;
    ''' nothing is queued while AllEvntEnb is False. FastRqstRspns is set here and cleared again by
    ''' HandleRequest.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs)

        If MBVariable.AllEvntEnb Then
            RequestType = 10
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub


    ''' <summary>
    ''' Unpacks 2-bit LED states into DevLedSts: element indx_1 of DevLedBytSts supplies the fields
    ''' for LEDs indx_1*8 to indx_1*8+7, with field indx starting at bit 2*indx. Example: a low byte
    ''' of binary 0110 gives state 2 for the first LED and 1 for the second. Exceptions are
    ''' swallowed.
    ''' </summary>
    Private Sub SetLedStatus()
        Dim indx_1 As Integer
        Dim indx As Integer
        Dim ex As Exception
        Try
            For indx_1 = 0 To 3
                For indx = 0 To 7
                    MBVariable.DevLedSts(indx_1 * 8 + indx) = (MBVariable.DevLedBytSts(indx_1) >> (2 * indx)) And &H3
                Next
            Next
        Catch ex
        End Try
    End Sub

End Class
End Namespace
