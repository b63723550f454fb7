' Reads a device's communication settings from Modbus holding registers into the configuration
' controls, and runs the polling cycle that keeps fetching live data. ScadaStart runs only when
' connected: it calls FindDevice, optionally ReadFromDevice, then GetDeviceCnfg, and only then
' arms PollingTimer with MBPollTimeVar. Each PollingTimer tick may call GetScadaData, drops the
' interval to 1200 on some result codes, and stops through SetStopParam once ScadaStop has set
' PollCancel. It also hands control to HandleRequest when RequestPending is set. Delay100ms waits
' while pumping messages, with DelayTimer counting DelayCount down.
Imports System
Imports DK_MultiControls.ADAM
Imports System.Windows.Forms.DataVisualization.Charting
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Communication Params"
    ''' <summary>
    ''' ConTyp 2 returns 1 at once with no device access. ConTyp 0 reads register rows 0, 1 and 3
    ''' (address, baud, serial enable). ConTyp 1 reads rows 0, 2, 3 and 4 (address, TCP port,
    ''' Ethernet enable, IP blocks). Any other ConTyp reads only row 0. The result is 1 when every
    ''' attempted read succeeds and 0 when any fails or an exception is thrown. If the unlock step
    ''' returns something other than 1, that value is returned unchanged.
    ''' </summary>
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte

        Dim ADResultByt As Byte
        Dim AllRdRegs(,) As Integer
        Dim boo_Dbg As Boolean
        Dim boo_RdFail As Boolean

        Try
            If ConTyp = 2 Then Return 1

            ' False converts to 0 for a Byte, so the status starts as failure.
            ADResultByt = False
            ' Every read below passes this table and a row number to SetMBVars, then calls
            ' Glb_ReadHoldingRegister. The registers it fetches are then taken from MBRdRegBuf,
            ' starting at index 0.
            AllRdRegs = ModBusRam.RDConfigComm
            ' The device reads happen only if this step returns exactly 1. Otherwise the function
            ' skips them and returns this value.
            ADResultByt = UnLockDevCnfgRdPassWord()

            If ADResultByt = 1 Then
                '-------------------------
                '---------------------Device Id
                MBVariable.SetMBVars(AllRdRegs, 0)
                ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                ' boo_RdFail only ever becomes True, so one failed read makes the final result 0
                ' even if the ADResultByt of the last read is 1.
                If ADResultByt <> 1 Then boo_RdFail = True
                If ADResultByt = 1 Then
                    ' This value is assigned through SetNumUpDwnValue, like the other numeric controls.
                    SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, MBVariable.MBRdRegBuf(0))
                End If
                '----------------------------------------
                If ConTyp = 0 Then
                    'read baud rate  
                    MBVariable.SetMBVars(AllRdRegs, 1)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt <> 1 Then boo_RdFail = True
                    If ADResultByt = 1 Then
                        ' The raw register value is used directly as the combo box index, so the
                        ' combo's item order must match the device's encoding.
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0))
                    End If
                    'read rs485 enable
                    MBVariable.SetMBVars(AllRdRegs, 3)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt <> 1 Then boo_RdFail = True
                    If ADResultByt = 1 Then
                        ' Row 3 is read again in the TCP branch, so the same register holds both
                        ' enable flags: position 7 here, position 8 there.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7)
                    End If
                ElseIf ConTyp = 1 Then
                    '------------------------------------------------
                    '---------------------TCP/IP port
                    MBVariable.SetMBVars(AllRdRegs, 2)
                    ' Only this branch reads row 2, so the TCP port is left untouched when ConTyp
                    ' is 0.
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt <> 1 Then boo_RdFail = True
                    If ADResultByt = 1 Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                    End If
                    'read tcpip enable
                    MBVariable.SetMBVars(AllRdRegs, 3)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt <> 1 Then boo_RdFail = True
                    If ADResultByt = 1 Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                    End If
                    '------------------------------------------------------------------
                    MBVariable.SetMBVars(AllRdRegs, 4)
                    ADResultByt = MBVariable.Glb_ReadHoldingRegister()
                    If ADResultByt <> 1 Then boo_RdFail = True
                    If ADResultByt = 1 Then
                        'Ip address
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, CByte(MBVariable.MBRdRegBuf(0) And &HFF))
                        ' Each 16-bit register packs two octets with the low byte first. For
                        ' example, register value &H0AC0 gives Oct1 = &HC0 (192) and Oct2 = &H0A
                        ' (10). Masking with &HFF keeps CByte in range, so it can't overflow.
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, CByte((MBVariable.MBRdRegBuf(0) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, CByte(MBVariable.MBRdRegBuf(1) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, CByte((MBVariable.MBRdRegBuf(1) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, CByte(MBVariable.MBRdRegBuf(2) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, CByte((MBVariable.MBRdRegBuf(2) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, CByte(MBVariable.MBRdRegBuf(3) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, CByte((MBVariable.MBRdRegBuf(3) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, CByte(MBVariable.MBRdRegBuf(4) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, CByte((MBVariable.MBRdRegBuf(4) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, CByte(MBVariable.MBRdRegBuf(5) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, CByte((MBVariable.MBRdRegBuf(5) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct1, CByte(MBVariable.MBRdRegBuf(6) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct2, CByte((MBVariable.MBRdRegBuf(6) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct3, CByte(MBVariable.MBRdRegBuf(7) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct4, CByte((MBVariable.MBRdRegBuf(7) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct1, CByte(MBVariable.MBRdRegBuf(8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct2, CByte((MBVariable.MBRdRegBuf(8) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct3, CByte(MBVariable.MBRdRegBuf(9) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct4, CByte((MBVariable.MBRdRegBuf(9) >> 8) And &HFF))
                        '----------------------------------------------------------------------
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct1, CByte(MBVariable.MBRdRegBuf(10) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct2, CByte((MBVariable.MBRdRegBuf(10) >> 8) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct3, CByte(MBVariable.MBRdRegBuf(11) And &HFF))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct4, CByte((MBVariable.MBRdRegBuf(11) >> 8) And &HFF))
                    End If
                End If
            End If

            ' Any failed read on this path makes the status 0, even if a later read succeeded.
            If boo_RdFail Then ADResultByt = 0
            ' The function-name assignment plus Exit Function returns here. This keeps the success
            ' path away from the Return 0 after the Catch.
            GetDevCommCnfg = ADResultByt

            Exit Function

        Catch ex As Exception
            ' boo_Dbg is forced to False, so the message box never shows. Exceptions are
            ' swallowed, and the caller only sees the 0 returned below.
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 0

    End Function

#End Region
#Region "SCADA Poling "
    ''' <summary>
    ''' Returns how long to wait before the next poll so the poll period stays near MBPollTimeVar.
    ''' tck is a DateTime tick count taken before the poll, and elapsed ticks divided by 10,000
    ''' gives milliseconds. Example: with MBPollTimeVar 1000 and 350 ms elapsed, it returns 650.
    ''' With 990 ms elapsed, only 10 ms remain, which is under the 20 ms floor, so it returns
    ''' MBPollTimeMin. If an exception occurs it returns 1200.
    ''' </summary>
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer

        Dim MyCalcPollTmrInterval As Integer
        Dim NewTick As Long
        Dim MS100 As Double
        Dim boo_Dbg As Boolean

        Try
            MyCalcPollTmrInterval = MBPollTimeMin
            NewTick = Now.Ticks  'get new tick

            NewTick = NewTick - tck 'substaract old and new tick
            ' MS100 holds elapsed milliseconds, because one Ticks unit is 100 ns and 10 * 1000
            ' ticks make 1 ms.
            MS100 = NewTick / (10 * 1000)
            If (MS100 > MBVariable.MBPollTimeVar) Then
                MyCalcPollTmrInterval = MBPollTimeMin
            ElseIf ((MBVariable.MBPollTimeVar - MS100) < 20) Then
                MyCalcPollTmrInterval = MBPollTimeMin
            Else
                ' CInt rounds to the nearest integer, so a remaining 649.6 ms becomes 650.
                MyCalcPollTmrInterval = CInt(MBVariable.MBPollTimeVar - MS100)
            End If

            CalcPollTmrInterval = MyCalcPollTmrInterval

            Exit Function

        Catch ex As Exception
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 1200

    End Function

#Region "Start SCADA"
    ''' <summary>
    ''' When connected, the result is GetDeviceCnfg's status; otherwise it is 0. The device is
    ''' located and its configuration loaded before the timer starts, so the first tick already has
    ''' the global settings. The one-time button enable at the end runs whether or not the
    ''' connection succeeded.
    ''' </summary>
    Public Function ScadaStart() As Byte

        Dim ADResultByt As Byte
        Dim boo_Dbg As Boolean

        Try
            ADResultByt = False

            If MBVariable.ConnectStatus = True Then
                FindDevice()
                ' The configuration tab is filled from the device only when the saved main tab
                ' index is 0.
                If My.Settings.MainTabPg = 0 Then
                    'Read Config from device and fill on tab1
                    ReadFromDevice()
                End If
                'Read Config and Fill On Global Variables
                ADResultByt = GetDeviceCnfg()

                ' PollCancel is cleared before the timer is enabled. Without that, a leftover True
                ' would stop polling at the first tick.
                PollingTimer.Interval = MBVariable.MBPollTimeVar
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True
            Else
                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!") ' "Please check the connection!"
                ScanModeActive = False
            End If
            ' FirstTimeDataReady is cleared after use, so the read buttons are enabled only on the
            ' first ScadaStart call that sees it set.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            ScadaStart = ADResultByt
            Exit Function

        Catch ex As Exception
            boo_Dbg = False '1
            If (boo_Dbg) Then
                MsgBox("MainFrm_D500/ScadaStart() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Return 0

    End Function
#End Region

    ''' <summary>
    ''' Only raises flags; the timer keeps running until its next tick sees PollCancel and calls
    ''' SetStopParam. So stopping can lag by up to one interval, and one more GetScadaData call may
    ''' happen first.
    ''' </summary>
    Public Sub ScadaStop()
        PollCancel = True
        ScanModeActive = False
    End Sub

    ''' <summary>
    ''' Called from the tick handler to turn off the timer and clear both the polling and scan-mode
    ''' flags together.
    ''' </summary>
    Private Sub SetStopParam()
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub
    ''' <summary>
    ''' Waits about ms100cnt × MBPollTimeMin milliseconds. For example, 5 counts at a 100 ms
    ''' interval give about 500 ms. DoEvents keeps the UI and other timers, including PollingTimer,
    ''' running during the wait. A count of 0 or less returns at once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)
        DelayTimer.Interval = MBPollTimeMin
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        ' The loop leaves when DelayCount reaches 0. The timer is disabled just after, before the
        ' tick handler's own below-zero check would do it.
        Do Until DelayCount <= 0
            System.Windows.Forms.Application.DoEvents()
        Loop
        DelayTimer.Enabled = False
    End Sub
    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        ' DelayCount is shared with Delay100ms. Each tick lowers it by one until the wait loop
        ' sees it at zero or below.
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs at each PollingTimer interval, whose length ScadaStart or the 1200 ms fallback sets.
    ''' </summary>
    Private Sub PollingTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        Dim ADResultByt As Byte
        ' GetScadaData is called only when bool_ScadaDataCancel is True. Otherwise ADResultByt
        ' stays 0, and the next check also resets the interval to 1200.
        If bool_ScadaDataCancel Then
            ADResultByt = GetScadaData()
        End If
        ' Results 0, 3 and &HFF set a 1200 ms interval and keep the timer on. Other results leave
        ' the interval as it is.
        If (ADResultByt = 0) Or (ADResultByt = 3) Or (ADResultByt = &HFF) Then
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' The cancel check comes after the data read, so a pending stop still lets this tick's
        ' read finish.
        If PollCancel Then
            PollingTimer.Enabled = False
            SetStopParam()
        End If

        ' Stop leaves the timer off, and this handler doesn't restart it, so polling stays paused
        ' after HandleRequest returns.
        If RequestPending Then  'in zaman handle request e gire biliyorsun. 
            PollingTimer.Stop()
            HandleRequest()
        End If
    End Sub
#End Region

#Region "Configuration"
    'First Page (1)
    'Enable Digital Inputs 
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN06.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN07.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN08.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN13.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN14.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN15.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN16.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN17.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN18.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN19.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN20.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN28.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN21.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN22.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN23.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN24.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN25.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN26.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN27.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN29.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN30.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN31.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN32.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN33.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN34.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN35.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN36.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN44.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN37.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN38.SelectedIndexChanged _
, CmbBx_Cnfg_Fnc_DigIN39.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN40.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN41.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN42.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN43.SelectedIndexChanged
        ' Shared handler for the digital-input function combo boxes. It finds the masked text box
        ' that pairs with the sender by comparing control names, then enables or disables only
        ' that box.
        Dim objcmbbxsend As ComboBox
        Dim ADMaskedTxtBx As System.Windows.Forms.MaskedTextBox = Nothing

        ' sender is always a ComboBox here, because the Handles clause lists only ComboBox
        ' SelectedIndexChanged events.
        objcmbbxsend = CType(sender, ComboBox)
        Select Case objcmbbxsend.Name
            Case CmbBx_Cnfg_Fnc_DigIN01.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN01
            Case CmbBx_Cnfg_Fnc_DigIN02.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN02
            Case CmbBx_Cnfg_Fnc_DigIN03.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN03
            Case CmbBx_Cnfg_Fnc_DigIN04.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN04
            Case CmbBx_Cnfg_Fnc_DigIN05.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN05
            Case CmbBx_Cnfg_Fnc_DigIN06.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN06
            Case CmbBx_Cnfg_Fnc_DigIN07.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN07
            Case CmbBx_Cnfg_Fnc_DigIN08.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN08
            Case CmbBx_Cnfg_Fnc_DigIN13.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN13
            Case CmbBx_Cnfg_Fnc_DigIN14.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN14
            Case CmbBx_Cnfg_Fnc_DigIN15.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN15
            Case CmbBx_Cnfg_Fnc_DigIN16.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN16
            Case CmbBx_Cnfg_Fnc_DigIN17.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN17
            Case CmbBx_Cnfg_Fnc_DigIN18.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN18
            Case CmbBx_Cnfg_Fnc_DigIN19.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN19
            Case CmbBx_Cnfg_Fnc_DigIN20.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN20
            Case CmbBx_Cnfg_Fnc_DigIN21.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN21
            Case CmbBx_Cnfg_Fnc_DigIN22.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN22
            Case CmbBx_Cnfg_Fnc_DigIN23.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN23
            Case CmbBx_Cnfg_Fnc_DigIN24.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN24
            Case CmbBx_Cnfg_Fnc_DigIN25.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN25
            Case CmbBx_Cnfg_Fnc_DigIN26.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN26
            Case CmbBx_Cnfg_Fnc_DigIN27.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN27
            Case CmbBx_Cnfg_Fnc_DigIN28.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN28
            Case CmbBx_Cnfg_Fnc_DigIN29.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN29
            Case CmbBx_Cnfg_Fnc_DigIN30.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN30
            Case CmbBx_Cnfg_Fnc_DigIN31.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN31
            Case CmbBx_Cnfg_Fnc_DigIN32.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN32
            Case CmbBx_Cnfg_Fnc_DigIN33.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN33
            Case CmbBx_Cnfg_Fnc_DigIN34.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN34
            Case CmbBx_Cnfg_Fnc_DigIN35.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN35
            Case CmbBx_Cnfg_Fnc_DigIN36.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN36
            Case CmbBx_Cnfg_Fnc_DigIN37.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN37
            Case CmbBx_Cnfg_Fnc_DigIN38.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN38
            Case CmbBx_Cnfg_Fnc_DigIN39.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN39
            Case CmbBx_Cnfg_Fnc_DigIN40.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN40
            Case CmbBx_Cnfg_Fnc_DigIN41.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN41
            Case CmbBx_Cnfg_Fnc_DigIN42.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN42
            Case CmbBx_Cnfg_Fnc_DigIN43.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN43
            Case CmbBx_Cnfg_Fnc_DigIN44.Name
                ADMaskedTxtBx = Mskd_TxtBx_Cnfg_DigIN44
        End Select

        ' Only index 0 enables the paired box. Every other index, including -1 when nothing is
        ' selected, disables it.
        If (objcmbbxsend.SelectedIndex = 0) Then
            ADMaskedTxtBx.Enabled = True
        Else
            ADMaskedTxtBx.Enabled = False
        End If

    End Sub

#End Region

End Class
End Namespace
