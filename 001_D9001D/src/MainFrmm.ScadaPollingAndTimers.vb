' Holds the parts of the main form that read the device's communication settings over Modbus, run
' the periodic SCADA polling timer, and provide a message-pumping delay. ScadaStart checks the
' connection, loads device data and configuration, sets the poll interval and enables
' PollingTimer. Each tick may fetch data, falls back to a fixed 1200 ms interval on some result
' codes, and stops polling once ScadaStop has set PollCancel. PollCancel, PollStatus,
' ScanModeActive and RequestPending are form-level flags shared between these methods and the
' timer ticks. A shared combo box handler enables each digital-input text box only while its
' function selection is index 0.
Imports System.Management
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads communication settings from the device into the configuration controls, with 1 treated
    ''' as success. ConTyp 2 returns 1 at once with no reads. ConTyp 0 reads the RS485 baud rate and
    ''' enable bit, and ConTyp 1 reads the TCP port, Ethernet enable bit and IP blocks. Any other
    ''' value reads only the Modbus address. Every read needs the unlock step to succeed first.
    ''' </summary>
    Function GetDevCommCnfg(ByVal ConTyp As Int32) As Byte
        Dim ADRS(,) As Integer
        Dim rtn As Byte
        Try
            If (ConTyp = 2) Then
                Return 1
            End If
            rtn = 0
            ADRS = ModBusRam.RDConfigComm
            ' If unlocking fails, its result is returned unchanged and no registers are read.
            rtn = UnLockDevCnfgRdPassWord()
            If rtn = 1 Then
                    ' SetMBVars selects row n of the RDConfigComm address table, and
                    ' Glb_ReadHoldingRegister then fills MBRdRegBuf. Each read therefore needs its
                    ' own SetMBVars call, and the buffer holds only the latest reply.
                    MBVariable.SetMBVars(ADRS, 0)
                    rtn = MBVariable.Glb_ReadHoldingRegister()
                If rtn = 1 Then
                    NumUpDwn_Cnfg_ModBusAdr.Value = MBVariable.MBRdRegBuf(0)
                End If
                If ConTyp = 0 Then
                        MBVariable.SetMBVars(ADRS, 1)
                        rtn = MBVariable.Glb_ReadHoldingRegister()
                    If rtn = 1 Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0))
                    End If
                        MBVariable.SetMBVars(ADRS, 3)
                        rtn = MBVariable.Glb_ReadHoldingRegister()
                    If rtn = 1 Then
                        ' Row 3 is a shared flag register: bit 7 holds the RS485 enable here, and
                        ' bit 8 holds the Ethernet enable in the ConTyp 1 branch.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7)
                    End If
                Else
                    If ConTyp = 1 Then
                            MBVariable.SetMBVars(ADRS, 2)
                            rtn = MBVariable.Glb_ReadHoldingRegister()
                        If rtn = 1 Then
                            SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                        End If
                            MBVariable.SetMBVars(ADRS, 3)
                            rtn = MBVariable.Glb_ReadHoldingRegister()
                        If rtn = 1 Then
                            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                        End If
                            MBVariable.SetMBVars(ADRS, 4)
                            rtn = MBVariable.Glb_ReadHoldingRegister()
                        ' Row 4 returns a block of at least 12 registers, with each register
                        ' holding two IP octets, low byte first. For example, a register value of
                        ' &H01C0 gives octet 1 = &HC0 = 192 and octet 2 = &H01 = 1. Registers 0-1
                        ' hold the network IP, 2-3 the gateway, 4-5 the subnet mask, and 6-11 the
                        ' three user IPs.
                        If rtn = 1 Then
                            SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, MBVariable.MBRdRegBuf(0) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, (MBVariable.MBRdRegBuf(0) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, MBVariable.MBRdRegBuf(1) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, (MBVariable.MBRdRegBuf(1) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, MBVariable.MBRdRegBuf(2) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, (MBVariable.MBRdRegBuf(2) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, MBVariable.MBRdRegBuf(3) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, (MBVariable.MBRdRegBuf(3) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, MBVariable.MBRdRegBuf(4) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, (MBVariable.MBRdRegBuf(4) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, MBVariable.MBRdRegBuf(5) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, (MBVariable.MBRdRegBuf(5) >> 8) And &HFF)

                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct1, MBVariable.MBRdRegBuf(6) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct2, (MBVariable.MBRdRegBuf(6) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct3, MBVariable.MBRdRegBuf(7) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct4, (MBVariable.MBRdRegBuf(7) >> 8) And &HFF)

                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct1, MBVariable.MBRdRegBuf(8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct2, (MBVariable.MBRdRegBuf(8) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct3, MBVariable.MBRdRegBuf(9) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct4, (MBVariable.MBRdRegBuf(9) >> 8) And &HFF)

                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct1, MBVariable.MBRdRegBuf(10) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct2, (MBVariable.MBRdRegBuf(10) >> 8) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct3, MBVariable.MBRdRegBuf(11) And &HFF)
                            SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct4, (MBVariable.MBRdRegBuf(11) >> 8) And &HFF)
                        End If
                    End If
                End If
            End If
            ' rtn holds only the result of the last read done, so an earlier failed read followed
            ' by a successful one still returns 1.
            Return rtn
        Catch ex As Exception
            If (DummyMsgBoxFlag) Then
                MsgBox("GetDevCommCnfg() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' On any exception the message appears only when DummyMsgBoxFlag is set, and 0 is
            ' returned as a failure.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the milliseconds left in the poll period after the time since tck, a tick count
    ''' taken from Now.Ticks. Ticks are 100 ns, so dividing by 10000 gives milliseconds. With
    ''' MBPollTimeVar = 1000 and 300 ms elapsed, the result is 700. With 990 ms elapsed only 10 ms
    ''' remain, which is under 20, so MBPollTimeMin is returned. The same happens once the elapsed
    ''' time exceeds the period.
    ''' </summary>
    Function CalcPollTmrInterval(ByVal tck As Long) As Int32
        Dim rslt As Int32 = MBPollTimeMin
        Dim TckDiff As Double
        Try

            tck = Now.Ticks - tck
            TckDiff = tck / 10000
            If TckDiff > MBVariable.MBPollTimeVar Then
                rslt = MBPollTimeMin
            Else
                If MBVariable.MBPollTimeVar - TckDiff < 20 Then
                    rslt = MBPollTimeMin
                Else
                    ' The Double difference is converted to Int32 by rounding when assigned to
                    ' rslt.
                    rslt = MBVariable.MBPollTimeVar - TckDiff
                End If
            End If
            Return rslt
        Catch ex As Exception
            If (DummyMsgBoxFlag) Then
                MsgBox("CalcPollTmrInterval() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' On an exception it falls back to 1200 ms, the same fixed interval PollingTimer_Tick
            ' uses after certain read results.
            Return 1200
        End Try
    End Function

    ''' <summary>
    ''' Starts polling only while MBVariable.ConnectStatus is set. It returns the GetDeviceCnfg
    ''' result, or 0 when not connected or on an exception. Device reads happen before the timer is
    ''' enabled, so the first tick never overlaps them.
    ''' </summary>
    Function ScadaStart() As Byte
        Dim CnfgRst As Byte
        Try

            CnfgRst = 0
            If MBVariable.ConnectStatus Then

                FindDevice()
                ' Device data is read here only when the saved main tab setting is 0.
                If My.Settings.MainTabPg = 0 Then
                    ReadFromDevice()
                End If
                CnfgRst = GetDeviceCnfg()
                PollingTimer.Interval = MBVariable.MBPollTimeVar

                ' PollCancel must be cleared before enabling the timer; a leftover True from
                ' ScadaStop would make the first tick stop polling again.
                PollCancel = False
                PollStatus = True
                'Polling Timer applies the polling delay set by the user
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If

            ' The read buttons are enabled once, on the first call, whether or not the connection
            ' check passed.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return CnfgRst
        Catch ex As Exception
            If (DummyMsgBoxFlag) Then
                MsgBox("ScadaStart() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Stopping is deferred: the timer keeps running until its next tick sees PollCancel and calls
    ''' SetStopParam, so one more tick can still run a data read.
    ''' </summary>
    Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Called from the timer tick to finish a stop requested by ScadaStop: it disables the timer
    ''' and clears both status flags.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        'Polling Timer's flag
        PollStatus = False
        ScanModeActive = False

    End Sub

    ''' <summary>
    ''' Blocks the caller while DoEvents keeps the form responsive, until DelayTimer ticks have
    ''' counted DelayCount down to 0. Each tick lasts MBPollTimeMin ms, so a count of 5 waits about
    ''' five such intervals. A count of 0 or less returns at once. Other event handlers, including
    ''' PollingTimer_Tick, can run during the wait.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Int32)
        'during Delay100ms only one key can be pressed at a time
        'if other key pressed during RTD Delay the key press operation will be done when the  Delay100ms finished
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            System.Windows.Forms.Application.DoEvents()
        End While
        ' The timer is disabled here after the loop ends at 0, because the tick handler turns it
        ' off only when the count goes below zero.
        DelayTimer.Enabled = False
    End Sub
    Private Sub DelayTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Each tick may fetch SCADA data, adjust the interval, then act on stop and pending-request
    ''' flags in that order.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim REadDataRet As Byte

        ' When bool_ScadaDataCancel is False no read happens and REadDataRet keeps its default of
        ' 0, so the fixed-interval branch below runs.
        If bool_ScadaDataCancel Then
            REadDataRet = GetScadaData()
        End If
        ' Result codes 0, 3 and 255 reset the interval to 1200 ms and keep the timer on. Any other
        ' code leaves the current interval unchanged.
        If REadDataRet = 0 Or REadDataRet = 3 Or REadDataRet = 255 Then

            PollingTimer.Interval = 1200    ' MBPollTimeMin
            PollingTimer.Enabled = True
        End If

        ' PollCancel is checked after the read, so the tick that sees a stop request still
        ' performs its data read.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        ' A pending request stops the timer before HandleRequest runs; nothing in this handler
        ' restarts it afterwards.
        If RequestPending Then
            PollingTimer.Stop()

            HandleRequest()
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all 44 digital-input function combo boxes and pairs each with the masked
    ''' text box of the same number.
    ''' </summary>
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN09.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN12.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN11.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN10.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged
        Dim cmb As ComboBox
        Dim Msktxt As MaskedTextBox = Nothing
        cmb = DirectCast(sender, ComboBox)

        ' The sender is matched by control Name, so each combo box needs a unique Name that
        ' matches its case.
        Select Case cmb.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN08
            Case CmbBx_Cnfg_Fnc_DigIN09.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN09
            Case CmbBx_Cnfg_Fnc_DigIN10.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN10
            Case CmbBx_Cnfg_Fnc_DigIN11.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN11
            Case CmbBx_Cnfg_Fnc_DigIN12.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN12
            Case CmbBx_Cnfg_Fnc_DigIN13.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name
                Msktxt = Mskd_TxtBx_Cnfg_DigIN44
        End Select

        ' Only selection index 0 allows editing of the paired text box; every other selection
        ' disables it.
        If cmb.SelectedIndex = 0 Then
            Msktxt.Enabled = True
        Else
            Msktxt.Enabled = False
        End If

    End Sub
End Class
End Namespace
