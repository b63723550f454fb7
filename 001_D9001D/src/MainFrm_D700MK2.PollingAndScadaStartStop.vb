' Runs the Modbus polling cycle of the form and loads the device's communication settings into the
' configuration controls. GetDevCommCnfg unlocks the device first. It then reads holding registers
' one block at a time through SetMBVars and Glb_ReadHoldingRegister, and takes each result from
' MBRdRegBuf. ScadaStart arms PollingTimer and sets the shared flags PollCancel, PollStatus and
' ScanModeActive. ScadaStop only raises PollCancel, and the next PollingTimer tick does the actual
' shutdown through SetStopParam. The remaining handlers provide a message-pumping delay and let
' each digital-input function combo box enable its matching masked text box.
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.Threading
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "ModBus Device Functions"

#Region "Polling Timer Function"
    ''' <summary>
    ''' Treats tck as a start time in DateTime ticks and returns how many milliseconds are left to
    ''' fill the poll period MBPollTimeVar. For example, with MBPollTimeVar = 1000: 300 ms elapsed
    ''' gives 700. 990 ms elapsed leaves 10, which is under the 20 ms margin, so it returns
    ''' MBPollTimeMin. 1100 ms elapsed is an overrun and also returns MBPollTimeMin. The result
    ''' therefore never drops below MBPollTimeMin through the normal path.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        Dim IntervalTime As Integer = MBPollTimeMin
        Dim ElapsTime As Double
        Dim Now As DateTime
        Try
            Now = DateAndTime.Now 'Get current time
            ' DateTime ticks are 100 ns units, so dividing the difference by 10000 on the next
            ' line gives milliseconds as a Double with a fractional part.
            tck = Now.Ticks - tck ' Subtract StartTime from CurTime
            ElapsTime = (tck / 10000) 'Elapsed miliseconds
            If (ElapsTime > MBPollTimeVar) Then
                IntervalTime = MBPollTimeMin
            ElseIf MBPollTimeVar - ElapsTime < 20 Then
                IntervalTime = MBPollTimeMin
            Else
                ' CInt rounds to the nearest integer, with halves going to the even value. So
                ' 699.6 ms left becomes a 700 ms interval.
                IntervalTime = CInt(MBPollTimeVar - ElapsTime)
            End If
            Return IntervalTime
        Catch ex As Exception
            If MBExcptnActive = True Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception the interval falls back to a fixed 1200 ms, the same value
            ' PollingTimer_Tick uses after a failed or skipped read.
            Return (1200)
        End Try
    End Function
#End Region
#Region "Read And Write Configuration Parameters Functions"


    ''' <summary>
    ''' Fills the communication controls from the device. ConTyp 0 reads the unit ID, baud rate and
    ''' RS485 enable bit. ConTyp 1 reads the unit ID, TCP port, Ethernet enable bit and the address
    ''' block. ConTyp 2 returns 1 at once with no device traffic. Any other value reads only the
    ''' unit ID. A failed read just leaves its control unchanged.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Try
            If ConTyp = 2 Then Return 1
            Dim RetStatus As Byte = 0
            Dim RDBlckCnfg(,) As Integer = ModBusRam.RDConfigComm
            ' Reads are only attempted after the unlock reports 1. Any other unlock status is
            ' passed straight back to the caller, and no control is touched.
            RetStatus = UnLockDevCnfgRdPassWord() 'Unlock the Config Writing
            If RetStatus <> 1 Then Return RetStatus
            ' The second argument selects which entry of RDConfigComm describes the next read.
            ' Each Glb_ReadHoldingRegister call overwrites MBRdRegBuf, so every result has to be
            ' consumed before the next read.
            SetMBVars(RDBlckCnfg, 0)       ''Unit ID Register = 0x0000
            RetStatus = Glb_ReadHoldingRegister()
            If RetStatus = 1 Then
                NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
            End If
            If ConTyp = 0 Then
                SetMBVars(RDBlckCnfg, 1)  ''Baud Rate Register = 0x0001
                RetStatus = Glb_ReadHoldingRegister()
                If RetStatus = 1 Then
                    SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBRdRegBuf(0))
                End If
                SetMBVars(RDBlckCnfg, 3)  'Control Settings D700 Unit Controls Register = 0x0003
                RetStatus = Glb_ReadHoldingRegister()
                If RetStatus = 1 Then
                    ' Register 3 is a bit field shared by both connection types. Bit 7 drives the
                    ' RS485 checkbox here, while bit 8 drives the Ethernet checkbox in the ConTyp
                    ' 1 branch.
                    ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                End If
            ElseIf ConTyp = 1 Then
                SetMBVars(RDBlckCnfg, 2)  'ModbusTCP Port Register = 0x0002
                RetStatus = Glb_ReadHoldingRegister()
                If RetStatus = 1 Then
                    SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                End If
                SetMBVars(RDBlckCnfg, 3)  'Control Settings D700 Unit Controls Register = 0x0003
                RetStatus = Glb_ReadHoldingRegister()
                If RetStatus = 1 Then
                    ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)
                End If
                SetMBVars(RDBlckCnfg, 4)       'IP_ETH1 Register = 0x0004
                RetStatus = Glb_ReadHoldingRegister()
                If RetStatus = 1 Then
                    ' Each 16-bit register packs two octets, with the low byte being the first
                    ' octet. For example, a register value of 0x01C0 gives octet 1 = 0xC0 = 192
                    ' and octet 2 = 0x01 = 1. Twelve registers therefore yield five four-octet
                    ' values: network IP, gateway, subnet mask and the three UsrIp entries.
                    SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, CByte(MBRdRegBuf(0) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, CByte((MBRdRegBuf(0) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, CByte(MBRdRegBuf(1) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, CByte((MBRdRegBuf(1) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, CByte(MBRdRegBuf(2) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, CByte((MBRdRegBuf(2) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, CByte(MBRdRegBuf(3) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, CByte((MBRdRegBuf(3) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, CByte(MBRdRegBuf(4) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, CByte((MBRdRegBuf(4) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, CByte(MBRdRegBuf(5) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, CByte((MBRdRegBuf(5) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct1, CByte(MBRdRegBuf(6) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct2, CByte((MBRdRegBuf(6) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct3, CByte(MBRdRegBuf(7) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct4, CByte((MBRdRegBuf(7) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct1, CByte(MBRdRegBuf(8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct2, CByte((MBRdRegBuf(8) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct3, CByte(MBRdRegBuf(9) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct4, CByte((MBRdRegBuf(9) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct1, CByte(MBRdRegBuf(10) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct2, CByte((MBRdRegBuf(10) >> 8) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct3, CByte(MBRdRegBuf(11) And 255))
                    SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct4, CByte((MBRdRegBuf(11) >> 8) And 255))
                End If
            End If

            ' The returned status belongs to the last read performed. A failure in an earlier read
            ' of the same call is not reflected here.
            Return RetStatus
        Catch ex As Exception
            If MBExcptnActive = True Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception returns 0, which callers cannot tell apart from a failed unlock or read
            ' that reported 0.
            Return 0
        End Try
    End Function


#End Region
#Region "Start and Stop Scada Module Functions"

    ''' <summary>
    ''' Starts polling only when ConnectStatus is set. In that case it locates the device,
    ''' optionally reads data, reads the device configuration, and then arms PollingTimer. The
    ''' return value is the GetDeviceCnfg status, or 0 when not connected or on an exception.
    ''' </summary>
    Public Function ScadaStart() As Byte
        Try
            Dim RetStatus As Byte
            RetStatus = 0
            If ConnectStatus Then
                FindDevice()
                ' The full data read is done only when the saved main tab setting is 0. Other tabs
                ' go straight to the configuration read.
                If My.Settings.MainTabPg = 0 Then
                    ReadFromDevice()
                End If
                RetStatus = GetDeviceCnfg()

                ' The interval is assigned before the timer is enabled, so the first tick uses the
                ' full poll period. PollCancel is cleared first so that this first tick does not
                ' immediately stop polling again.
                PollingTimer.Interval = MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ' The read buttons are enabled only once, the first time ScadaStart runs after
            ' FirstTimeDataReady is set. This happens whether or not the connection check
            ' succeeded.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return RetStatus
        Catch ex As Exception
            If MBExcptnActive = True Then MsgBox("ScadaStart() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Does not stop the timer itself. The next PollingTimer tick sees PollCancel and calls
    ''' SetStopParam, so one more tick, including its data read, can still run after this call.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Completes the stop requested by ScadaStop. It disables the timer and clears PollStatus, so
    ''' later code can tell that polling has actually ended, not merely been asked to end.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Waits for ms100cnt ticks of DelayTimer, each lasting MBPollTimeMin milliseconds, while
    ''' pumping messages. For example, a count of 5 returns after five ticks. Because
    ''' Application.DoEvents runs other events during the wait, PollingTimer ticks and UI handlers
    ''' can run inside this call.
    ''' </summary>
    Private Sub Delay100ms(ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' The loop ends as soon as DelayTimer_Tick brings DelayCount down to 0. A count of 0 or
        ' less returns immediately.
        Do While DelayCount > 0
            Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Disables itself only when the count goes below zero. In the normal path the count stops at 0
    ''' and Delay100ms disables the timer instead.
    ''' </summary>
    Private Sub DelayTimer_Tick(sender As System.Object, e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Runs one poll step. It reads SCADA data only when bool_ScadaDataCancel is true. Otherwise ds
    ''' keeps its default of 0, which takes the 1200 ms fallback branch.
    ''' </summary>
    Private Sub PollingTimer_Tick(sender As Object, e As EventArgs) Handles PollingTimer.Tick
        Dim ds As Byte
        If bool_ScadaDataCancel Then
            ds = GetScadaData()
        End If
        ' Read statuses 0, 3 and 255 switch the timer to a fixed 1200 ms interval. Any other
        ' status leaves the current interval unchanged.
        If ds = 0 Or ds = 3 Or ds = 255 Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' This check comes after the fallback branch above. As a result, a pending cancel still
        ' wins even though that branch has just re-enabled the timer.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        ' Stop has the same effect as setting Enabled to False. Polling makes no further ticks
        ' until something enables PollingTimer again.
        If RequestPending Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A single handler serves all 44 digital-input function combo boxes. It finds the masked text
    ''' box paired with the sender by comparing control names, then enables that box only while the
    ''' combo box's first entry is selected.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN09.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN10.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN11.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN12.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged,
                                                                                                        CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged
        Dim NewCmbBx As ComboBox
        Dim NewMskTxt As MaskedTextBox = Nothing
        Dim CmbBxNam As String
        NewCmbBx = CType(sender, ComboBox)
        CmbBxNam = NewCmbBx.Name
        If CmbBxNam = CmbBx_Cnfg_Fnc_DigIN01.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN01
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN02.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN02
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN03.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN03
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN04.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN04
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN05.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN05
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN06.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN06
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN07.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN07
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN08.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN08
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN09.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN09
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN10.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN10
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN11.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN11
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN12.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN12
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN13.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN13
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN14.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN14
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN15.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN15
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN16.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN16
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN17.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN17
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN18.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN18
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN19.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN19
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN20.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN20
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN21.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN21
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN22.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN22
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN23.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN23
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN24.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN24
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN25.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN25
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN26.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN26
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN27.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN27
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN28.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN28
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN29.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN29
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN30.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN30
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN31.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN31
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN32.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN32
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN33.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN33
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN34.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN34
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN35.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN35
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN36.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN36
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN37.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN37
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN38.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN38
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN39.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN39
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN40.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN40
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN41.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN41
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN42.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN42
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN43.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN43
        ElseIf CmbBxNam = CmbBx_Cnfg_Fnc_DigIN44.Name Then
            NewMskTxt = Mskd_TxtBx_Cnfg_DigIN44
        End If
        ' Every combo box in the Handles list has a matching branch above, so NewMskTxt is always
        ' assigned by this point. Index 0 enables text entry, and any other index, including -1
        ' when nothing is selected, disables it.
        If NewCmbBx.SelectedIndex = 0 Then
            NewMskTxt.Enabled = True
        Else
            NewMskTxt.Enabled = False
        End If
    End Sub

#End Region


End Class
End Namespace
