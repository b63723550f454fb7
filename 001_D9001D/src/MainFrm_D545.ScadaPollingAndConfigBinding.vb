' Reads device communication settings over Modbus holding registers into the configuration
' controls, runs the timer-driven polling cycle and sets default selections on the configuration
' page. ScadaStart checks the connection, reads the device configuration, clears PollCancel and
' enables PollingTimer. Each PollingTimer tick may call GetScadaData and then act on the shared
' flags PollCancel and RequestPending. ScadaStop only sets flags, so polling actually halts on the
' next tick through SetStopParam. Every register read follows the same pattern: SetMBVars picks an
' entry of RDConfigComm, Glb_ReadHoldingRegister returns 1 on success, and the values are taken
' from MBRdRegBuf.
Imports D9001D.MBVariable
Imports D9001D.MainControlModule

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 at once for ConTyp 2 without touching the device. Otherwise it returns the status
    ''' of the last step it ran, or 0 on an exception. A 0 from the final read can hide earlier
    ''' successful reads whose values already reached the controls.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        Try

            If ConTyp = 2 Then
                GetDevCommCnfg = 1
                Exit Function
            End If
            Dim tmpReg As Byte = 0
            Dim tmpArr(,) As Integer = RDConfigComm
            ' Nothing is read unless the unlock step returns 1; if it fails, its result becomes
            ' the return value.
            tmpReg = UnLockDevCnfgRdPassWord()
            If tmpReg = 1 Then
                ' Entry 0 is read for every connection type, so a ConTyp other than 0, 1 or 2
                ' reads only the Modbus address and returns that read's status.
                SetMBVars(tmpArr, 0)
                tmpReg = Glb_ReadHoldingRegister()
                If tmpReg = 1 Then
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBRdRegBuf(0)
                End If
                If ConTyp = 0 Then
                    SetMBVars(tmpArr, 1)
                    tmpReg = Glb_ReadHoldingRegister()
                    If tmpReg = 1 Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, (MBRdRegBuf(0)))
                    End If
                    ' Entry 3 is read again in the ConTyp 1 branch, because the RS485 and Ethernet
                    ' enable flags share this one register and differ only in the bit argument, 7
                    ' versus 8.
                    SetMBVars(tmpArr, 3)
                    tmpReg = Glb_ReadHoldingRegister()
                    If tmpReg = 1 Then
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBRdRegBuf(0), 7)
                    End If
                ElseIf ConTyp = 1 Then
                    SetMBVars(tmpArr, 2)
                    tmpReg = Glb_ReadHoldingRegister()
                    If tmpReg = 1 Then
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_ModBusTcpPort, MBRdRegBuf(0))
                    End If
                    SetMBVars(tmpArr, 3)
                    tmpReg = Glb_ReadHoldingRegister()
                    If tmpReg = 1 Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBRdRegBuf(0), 8)
                    End If


                    ' One read at entry 4 must return at least twelve registers, covering the
                    ' network, gateway, subnet and three user addresses. Each register packs two
                    ' octets with the low byte first. For example, register value 43200 (0xA8C0)
                    ' gives Mod 256 = 192 for the first octet and >> 8 = 168 for the second, so
                    ' the address starts 192.168.
                    SetMBVars(tmpArr, 4)
                    tmpReg = Glb_ReadHoldingRegister()
                    If tmpReg = 1 Then
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct1, CType((MBRdRegBuf(0) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct2, CType(((MBRdRegBuf(0) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct3, CType((MBRdRegBuf(1) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NtwIpOct4, CType(((MBRdRegBuf(1) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct1, CType((MBRdRegBuf(2) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct2, CType(((MBRdRegBuf(2) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct3, CType((MBRdRegBuf(3) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GwyIpOct4, CType(((MBRdRegBuf(3) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct1, CType((MBRdRegBuf(4) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct2, CType(((MBRdRegBuf(4) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct3, CType((MBRdRegBuf(5) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_SubMskOct4, CType(((MBRdRegBuf(5) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp1Oct1, CType((MBRdRegBuf(6) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp1Oct2, CType(((MBRdRegBuf(6) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp1Oct3, CType((MBRdRegBuf(7) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp1Oct4, CType(((MBRdRegBuf(7) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp2Oct1, CType((MBRdRegBuf(8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp2Oct2, CType(((MBRdRegBuf(8) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp2Oct3, CType((MBRdRegBuf(9) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp2Oct4, CType(((MBRdRegBuf(9) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp3Oct1, CType((MBRdRegBuf(10) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp3Oct2, CType(((MBRdRegBuf(10) >> 8) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp3Oct3, CType((MBRdRegBuf(11) Mod 256), Byte))
                        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_UsrIp3Oct4, CType(((MBRdRegBuf(11) >> 8) Mod 256), Byte))
                    End If
                End If
            End If

            ' Without an exception, the returned value is the status of the last read in the
            ' chosen branch: entry 3 for ConTyp 0 and entry 4 for ConTyp 1.
            GetDevCommCnfg = tmpReg

        Catch ex As Exception
            ' The message box branch never runs, so failures show up only as the 0 return value.
            If False Then
                MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            GetDevCommCnfg = 0
        End Try

    End Function

    ''' <summary>
    ''' tck is a DateTime tick count taken when the poll started. The result is how many
    ''' milliseconds remain of MBPollTimeVar, with a floor of MBPollTimeMin. If an exception occurs,
    ''' it returns 1200.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        Dim RsltVar As Integer = MBPollTimeMin
        Try
            Dim tmpVar As Double
            ' DateTime ticks are 100 ns units, so dividing the elapsed ticks by 10000 gives
            ' milliseconds.
            tck = (Now.Ticks - tck)
            tmpVar = (tck / 10000)

            ' Example with MBPollTimeVar = 1000: 350 ms elapsed gives 650. 990 ms elapsed leaves
            ' 10, which is under 20, so the result is MBPollTimeMin. 1200 ms elapsed, an overrun,
            ' also gives MBPollTimeMin.
            If tmpVar > MBVariable.MBPollTimeVar Then
                RsltVar = MBPollTimeMin
            ElseIf ((MBVariable.MBPollTimeVar - tmpVar) < 20) Then
                RsltVar = MBPollTimeMin
            Else
                ' The Double remainder is converted implicitly to Integer, which rounds it rather
                ' than truncating it.
                RsltVar = (MBVariable.MBPollTimeVar - tmpVar)
            End If

            CalcPollTmrInterval = RsltVar

        Catch ex As Exception
            If False Then
                MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CalcPollTmrInterval = 1200
        End Try

    End Function

    ''' <summary>
    ''' Returns GetDeviceCnfg's result when connected, and 0 when disconnected or on an exception.
    ''' The read buttons are unlocked once, on the first call, whether or not the connection is up.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Try

            Dim RsltVal As Byte = 0
            
            If MBVariable.ConnectStatus = True Then

                Call FindDevice()

                ' The data read runs only when the saved main tab setting is 0, yet the
                ' configuration read and the polling start run regardless.
                If My.Settings.MainTabPg = 0 Then
                Call ReadFromDevice()
                End If

                RsltVal = GetDeviceCnfg()
                PollingTimer.Interval = (MBVariable.MBPollTimeVar)
                ' PollCancel must be cleared before the timer is enabled; otherwise a leftover
                ' cancel from ScadaStop would stop polling on the first tick.
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                'Configuration
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' FirstTimeDataReady is cleared here, so later calls leave the button state alone.
            If (FirstTimeDataReady = True) Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If

            ScadaStart = RsltVal
        Catch ex As Exception
            If False Then
                MsgBox("ScadaStart() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ScadaStart = 0
        End Try

    End Function

    ''' <summary>
    ''' Only raises flags. The timer keeps running until its next tick sees PollCancel and calls
    ''' SetStopParam, so PollStatus stays True until then.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False

    End Sub

    ''' <summary>
    ''' Called from the tick handler after a cancel, and the only place in this code that clears
    ''' PollStatus.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Blocks the caller for ms100cnt ticks of MBPollTimeMin, not fixed 100 ms steps. A count of 0
    ''' or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' DoEvents lets DelayTimer_Tick run and lower DelayCount, but it also lets other events,
        ' PollingTimer ticks included, run inside this wait.
        Do While DelayCount > 0
            ' Wait for the delay period to elapse.
            'Application.Doevent should be used carefully especialy in large apps
            System.Windows.Forms.Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Decrements the count shared with Delay100ms. The timer disables itself only if it ticks
    ''' again after the count has reached 0, before Delay100ms turns it off.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick

        DelayCount = DelayCount - 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If

    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        ' A Byte defaults to 0, so when GetScadaData is skipped, Status is 0 and the next branch
        ' treats it like a failed poll.
        Dim Status As Byte

        If bool_ScadaDataCancel = True Then
            Status = GetScadaData()
        End If

        ' Status 0, 3 or 255 puts the timer on a fixed 1200 ms interval. Other statuses keep
        ' whatever interval is already set.
        If (Status = 0 Or Status = 3 Or Status = 255) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' Placed after the re-enable above, so a pending cancel always wins and the timer ends up
        ' disabled.
        If (PollCancel = True) Then
            PollingTimer.Enabled = False
            Call SetStopParam()
        End If
        ' The timer is stopped before HandleRequest so that no tick can start during the request.
        ' Nothing here restarts it.
        If (RequestPending = True) Then
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub

    ''' <summary>
    ''' One handler covers the function combos for inputs 01 to 06 and 13 to 44. The Select maps the
    ''' sender to the masked text box with the same number.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, _
        CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged

        Dim cmb As ComboBox
        Dim txt As MaskedTextBox = Nothing
        cmb = sender
        Select Case cmb.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name : txt = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name : txt = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name : txt = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name : txt = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name : txt = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name : txt = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN13.Name : txt = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name : txt = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name : txt = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name : txt = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name : txt = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name : txt = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name : txt = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name : txt = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name : txt = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name : txt = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name : txt = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name : txt = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name : txt = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name : txt = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name : txt = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name : txt = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name : txt = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name : txt = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name : txt = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name : txt = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name : txt = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name : txt = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name : txt = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name : txt = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name : txt = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name : txt = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name : txt = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name : txt = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name : txt = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name : txt = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name : txt = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name : txt = Mskd_TxtBx_Cnfg_DigIN44
        End Select
        ' Index 0 is the only selection that enables the paired text box; every other index
        ' disables it.
        If cmb.SelectedIndex = 0 Then
            txt.Enabled = True
        Else
            txt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the configuration page into its default state: index 0 in the listed combos, the seven
    ''' exercise schedule rows disabled, default connection-type images, and reloaded J1939 lists.
    ''' It then refreshes the displayed values. Setting SelectedIndex can fire any
    ''' SelectedIndexChanged handlers attached to these combos. An exception skips the remaining
    ''' defaults and is swallowed.
    ''' </summary>
    Private Sub DataBndConfig()
        Try

            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0

            CmbBx_Cnfg_Lng.SelectedIndex = 0
            ' Runs right after the language combo is set to index 0, before the rest of the
            ' defaults.
            SetRelatedDataBind()

            ' The exercise schedule controls are set to index 0 and disabled row by row, for all
            ' seven rows.
            ChckBx_Cnfg_MdExrOnLd.Enabled = False

            CmbBx_Cnfg_MdExrPrd.SelectedIndex = 0
            CmbBx_Cnfg_MdExrPrd.Enabled = False

            CmbBx_Cnfg_MdExrWk1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk1.Enabled = False
            CmbBx_Cnfg_MdExrDay1.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay1.Enabled = False
            DtTmPckr_ExrStrTm1.Enabled = False
            DtTmPckr_ExrDrtTm1.Enabled = False

            CmbBx_Cnfg_MdExrWk2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk2.Enabled = False
            CmbBx_Cnfg_MdExrDay2.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay2.Enabled = False
            DtTmPckr_ExrStrTm2.Enabled = False
            DtTmPckr_ExrDrtTm2.Enabled = False

            CmbBx_Cnfg_MdExrWk3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk3.Enabled = False
            CmbBx_Cnfg_MdExrDay3.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay3.Enabled = False
            DtTmPckr_ExrStrTm3.Enabled = False
            DtTmPckr_ExrDrtTm3.Enabled = False

            CmbBx_Cnfg_MdExrWk4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk4.Enabled = False
            CmbBx_Cnfg_MdExrDay4.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay4.Enabled = False
            DtTmPckr_ExrStrTm4.Enabled = False
            DtTmPckr_ExrDrtTm4.Enabled = False

            CmbBx_Cnfg_MdExrWk5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk5.Enabled = False
            DtTmPckr_ExrStrTm5.Enabled = False
            DtTmPckr_ExrDrtTm5.Enabled = False
            CmbBx_Cnfg_MdExrDay5.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay5.Enabled = False

            CmbBx_Cnfg_MdExrWk6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk6.Enabled = False
            CmbBx_Cnfg_MdExrDay6.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay6.Enabled = False
            DtTmPckr_ExrStrTm6.Enabled = False
            DtTmPckr_ExrDrtTm6.Enabled = False

            CmbBx_Cnfg_MdExrWk7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrWk7.Enabled = False
            CmbBx_Cnfg_MdExrDay7.SelectedIndex = 0
            CmbBx_Cnfg_MdExrDay7.Enabled = False
            DtTmPckr_ExrStrTm7.Enabled = False
            DtTmPckr_ExrDrtTm7.Enabled = False

            'Cnfg_Mains
            CmbBx_Cnfg_Mains_ConTyp.SelectedIndex = 0
            ' The image is set directly alongside the index-0 selection, so it is shown even if no
            ' change handler runs.
            PctrBx_Cnfg_Mains_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            'Cnfg_Gens
            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            CmbBx_Cnfg_GnUnBlAct.SelectedIndex = 0
            CmbBx_Cnfg_GnOvrCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnUnBlCurAct.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurAlmLvl.SelectedIndex = 0
            CmbBx_Cnfg_GnEarthCurChn.SelectedIndex = 0

            'Cnfg_Comm
            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0

            'Cnfg_PoluNum
            CmbBx_PolNum_Rpm.SelectedIndex = 0

            'Cnfg_SnsFal
            CmbBx_LosSgnl_AlrmLvl.SelectedIndex = 0

            'Cnfg_Srvc
            CmbBx_Cnfg_Srvc1_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc2_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_Srvc3_AlrmL.SelectedIndex = 0

            'Cnfg_J1939
            CmbBx_EngBrnd_J1939.Items.Clear()
            CmbBx_EngBrnd_J1939.Items.AddRange(J1939EngineBrandStr)
            CmbBx_EcuTyp_J1939.Items.Clear()
            CmbBx_EcuTyp_J1939.Items.AddRange(J1939EngineTypeStr)
            CmbBx_EngBrnd_J1939.SelectedIndex = 0
            CmbBx_EcuTyp_J1939.SelectedIndex = 0


            CmbBx_Cnfg_HAir_J1939_AlrmL.SelectedIndex = 0
            CmbBx_Cnfg_LCol_J1939_AlrmL.SelectedIndex = 0


            '''''''''''''''''
            '  Live Values  '
            '''''''''''''''''

            RfrshDisplydVal()


        Catch ex As Exception
            If False Then
                MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class
End Namespace
