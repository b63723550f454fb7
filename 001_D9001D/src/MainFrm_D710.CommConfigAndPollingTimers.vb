' Reads a device's communication settings over Modbus into the configuration controls, and runs
' the polling cycle for the live data view. ScadaStart connects and enables PollingTimer; each
' tick may fetch data and adjust the interval. ScadaStop and pending requests act on that tick,
' not immediately. The form-level flags PollCancel, PollStatus, ScanModeActive and RequestPending
' pass that state between these methods. Delay100ms busy-waits on a second timer while pumping UI
' messages, so other handlers can run during the wait.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte

        Try
            ' Connection type 2 reads nothing and reports success (1) at once. Types 0 and 1 pick
            ' which block of settings is read. Any other value reads only the Modbus address.
            If ConTyp = 2 Then
                GetDevCommCnfg = 1
                Exit Function
            End If

            Dim Rtrn As Byte = 0
            Dim Config_RD_Comm As Integer(,) = ModBusRam.RDConfigComm
            ' Every read below depends on this unlock returning 1. Otherwise its own result
            ' becomes the function's return value and no control is touched.
            Rtrn = UnLockDevCnfgRdPassWord()
            If Rtrn = 1 Then
                ' Modbus device address
                SetMBVars(Config_RD_Comm, 0)
                ' Each read leaves its control unchanged unless it returns 1. Rtrn is overwritten
                ' by each read, so the value returned at the end reflects only the last read
                ' performed.
                Rtrn = Glb_ReadHoldingRegister()
                If Rtrn = 1 Then NumUpDwn_Cnfg_ModBusAdr.Value = CDec(MBRdRegBuf(0))

                If ConTyp = 0 Then
                    ' BaudRate
                    SetMBVars(Config_RD_Comm, 1)
                    Rtrn = Glb_ReadHoldingRegister()
                    ' The register value is passed to SetCmbBxIndex rather than shown as a number,
                    ' so the combo box's item order must match the device's baud-rate coding.
                    If Rtrn = 1 Then SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBRdRegBuf(0))
                    ' Rs485 Enable
                    SetMBVars(Config_RD_Comm, 3)
                    Rtrn = Glb_ReadHoldingRegister()
                    ' Entry 3 is also read in the Ethernet branch: the RS485 enable is tested on
                    ' bit 7 and the Ethernet enable on bit 8 of that same register.
                    If Rtrn = 1 Then ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                ElseIf ConTyp = 1 Then
                    ' ModBus Tcp Port
                    SetMBVars(Config_RD_Comm, 2)
                    Rtrn = Glb_ReadHoldingRegister()
                    If Rtrn = 1 Then SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                    ' Ethernet Enable
                    SetMBVars(Config_RD_Comm, 3)
                    Rtrn = Glb_ReadHoldingRegister()
                    If Rtrn = 1 Then ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)

                    ' This one read fills MBRdRegBuf(0) through (11): six IPv4 addresses of two
                    ' registers each, in the order network IP, gateway, subnet mask, then user IPs
                    ' 1 to 3.
                    SetMBVars(Config_RD_Comm, 4)     ' set starting Modbus registers
                    Rtrn = Glb_ReadHoldingRegister()
                    If Rtrn = 1 Then
                        ' Each register holds two octets with the low byte first. For example, a
                        ' register value of &H01C0 gives octet 1 = &HC0 = 192 and octet 2 =
                        ' (&H01C0 >> 8) And 255 = 1.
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
            End If
            GetDevCommCnfg = Rtrn

        Catch ex As Exception
            If False Then
                MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' The message box is switched off by If False, so an exception is seen by callers only
            ' as a return value of 0.
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' tck is a start time in DateTime ticks (100 ns units) taken before the poll work. The result
    ''' is the timer interval that keeps the poll period near MBPollTimeVar, never below
    ''' MBPollTimeMin.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        ' If less than this many milliseconds would remain, the minimum interval is used instead
        ' of a near-zero wait.
        Const mrgn As Double = 20.0         ' reaction margin so it won't lag when all tags selected
        Dim retVal As Integer = MBPollTimeMin

        Try
            ' calculate required timer interval
            tck = Now.Ticks - tck           ' converts 100ns
            ' For example, 1,200,000 elapsed ticks / 10000 = 120 ms.
            Dim msElps As Double = tck / 10000.0        ' convert it to milliseconds

            ' if it takes more time than poll time is set at
            If msElps > MBPollTimeVar Then
                ' For example, with MBPollTimeVar = 500, an elapsed time of 600 ms falls here and
                ' gives MBPollTimeMin.
                retVal = MBPollTimeMin             ' set minimum for update 
            ElseIf (MBPollTimeVar - msElps) < mrgn Then
                ' With MBPollTimeVar = 500, an elapsed time of 490 ms leaves 10 ms, which is under
                ' the 20 ms margin, so the minimum is used.
                retVal = MBPollTimeMin
            Else
                ' With MBPollTimeVar = 500 and 120 ms elapsed, this gives 380. CInt rounds a
                ' fractional remainder to the nearest integer.
                retVal = CInt(MBPollTimeVar - msElps)
            End If
            Return retVal

        Catch ex As Exception
            If False Then
                ' MsgBox will not be called
                MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' A fixed 1200 ms is used on failure. This is the same fallback interval
            ' PollingTimer_Tick applies when a poll is busy or fails.
            Return 1200
        End Try

    End Function

    ''' <summary>
    ''' Returns the GetDeviceCnfg result when connected and 0 when not connected or on an exception.
    ''' The polling flags are set only in the connected branch.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Try
            Dim retVal As Byte = 0

            ' launch device scada
            If ConnectStatus Then
                FindDevice()

                If My.Settings.MainTabPg = 0 Then
                    ' The device data is read up front only when the saved main tab index is 0.
                    ReadFromDevice()
                End If

                retVal = GetDeviceCnfg()
                ' The timer starts at the full poll period. PollingTimer_Tick may later switch it
                ' to 1200 ms.
                PollingTimer.Interval = MBPollTimeVar       ' pay attention on that one.
                ' PollCancel must be cleared before enabling the timer, or the first tick would
                ' stop polling again through SetStopParam.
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

            ' enable reading data from device and file buttons
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            Return retVal

        Catch ex As Exception
            If False Then
                MsgBox("ScadaStart() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Only sets flags. PollingTimer stays enabled until its next tick sees PollCancel and calls
    ''' SetStopParam, so one more poll can run after this call.
    ''' </summary>
    Public Sub ScadaStop()

        ' stop device scada
        PollCancel = True
        ScanModeActive = False

    End Sub

    ''' <summary>
    ''' The immediate stop used by the timer tick: it disables the timer and clears both status
    ''' flags, whereas ScadaStop only requests a stop.
    ''' </summary>
    Private Sub SetStopParam()

        ' set
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False

    End Sub

    ' this is used to do a delay after command communication
    Private Sub Delay100ms(ByVal ms100cnt As Integer)

        ' Despite the method's name, each count lasts MBPollTimeMin milliseconds, so the total
        ' wait is about ms100cnt × MBPollTimeMin.
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True

        ' A count of zero or less skips the loop entirely. While waiting, DoEvents lets
        ' DelayTimer_Tick run and also any other queued UI events, including PollingTimer ticks
        ' and button clicks.
        While DelayCount > 0
            Application.DoEvents()
        End While

        ' The timer is disabled here even though the tick handler disables it itself only once the
        ' count drops below zero. Without this line it would tick once more after the wait.
        DelayTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' Each tick counts down the DelayCount shared with Delay100ms. The loop there ends when the
    ''' count reaches 0.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles DelayTimer.Tick

        DelayCount = DelayCount - 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If

    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles PollingTimer.Tick
        ' SctCan starts at 0. When bool_ScadaDataCancel is False, GetScadaData is skipped and the
        ' 0 is treated like a busy result below.
        Dim SctCan As Byte
        Dim BusyFlg As Boolean = bool_ScadaDataCancel
        If BusyFlg = True Then
            SctCan = GetScadaData()
        End If
        ' Results 0, 3 and 255 back the timer off to 1200 ms. Any other result leaves the current
        ' interval as it is.
        BusyFlg = (SctCan = 0) Or (SctCan = 3) Or (SctCan = 255)
        If BusyFlg Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If

        ' The cancel check comes after the busy branch, so a stop requested by ScadaStop still
        ' wins even if that branch just re-enabled the timer.
        If PollCancel Then
            ' Time out of polling
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' The timer is stopped before HandleRequest runs, so no poll tick interleaves with the
        ' one-time command. Restarting polling is left to whatever HandleRequest or its callers
        ' do.
        If RequestPending Then
            ' stop polling
            PollingTimer.Stop()

            ' run one time command
            HandleRequest()
        End If

    End Sub


    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN09.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN10.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN11.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN12.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged, _
                                                                                                            CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged
        ' One shared handler serves all 44 digital-input function combo boxes. The sender's Name
        ' selects the masked text box with the same number, for example CmbBx_Cnfg_Fnc_DigIN07
        ' maps to Mskd_TxtBx_Cnfg_DigIN07.
        Dim tmpMask As MaskedTextBox = Nothing
        Dim tmpBox As ComboBox = CType(sender, ComboBox)
        Select Case tmpBox.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN08
            Case CmbBx_Cnfg_Fnc_DigIN09.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN09
            Case CmbBx_Cnfg_Fnc_DigIN10.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN10
            Case CmbBx_Cnfg_Fnc_DigIN11.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN11
            Case CmbBx_Cnfg_Fnc_DigIN12.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN12
            Case CmbBx_Cnfg_Fnc_DigIN13.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name
                tmpMask = Mskd_TxtBx_Cnfg_DigIN44
        End Select

        ' Only the first function entry (index 0) enables the paired text box. Any other index,
        ' including -1 when nothing is selected, disables it.
        If tmpBox.SelectedIndex = 0 Then
            tmpMask.Enabled = True
        Else
            tmpMask.Enabled = False
        End If

    End Sub

End Class
End Namespace
