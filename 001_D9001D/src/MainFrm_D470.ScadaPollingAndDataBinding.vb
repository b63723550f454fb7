' Reads a device's communication settings from Modbus holding registers into the configuration
' controls, runs a timer-driven polling loop, and fills configuration combo boxes with their
' initial item lists. ScadaStart needs ConnectStatus; it sets PollingTimer from
' MBVariable.MBPollTimeVar, clears PollCancel and enables the timer. Each tick calls GetScadaData
' when bool_ScadaDataCancel is set. ScadaStop only raises PollCancel, and the next tick turns that
' into SetStopParam. The DataBnd routines walk the first child container of each listed tab page
' and pick combo boxes by name, so the designer layout must keep that container at index 0.
Imports System.IO.Ports
Imports System.Management
Imports System.Threading


Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form


#Region "FUNCTIONS"

    '#################################################################################################
    'Prime Function : GetDevCommCnfg()
    'Work :Get the System Communication Register Configuration from Device
    '   Observations consider for this process:
    '   1) Get the System Communication Configuration Register Address
    '   2) Read the Relevant Register one by one
    '#################################################################################################
    Public Function GetDevCommCnfg(ByVal ConTyp As Integer) As Byte
        ' A result of 1 is treated as success throughout, and 0 as failure. Any other code a read
        ' returns is passed back unchanged.
        Try
            ' ConTyp 2 reports success without touching the device. ConTyp 0 reads the RS485 rows
            ' and ConTyp 1 reads the Ethernet rows; any other value reads only the Modbus address.
            If ConTyp = 2 Then
                GetDevCommCnfg = 1
                Exit Function
            End If
            GetDevCommCnfg = 0
            ' Dum is the register table from RDConfigComm. Each SetMBVars(Dum, n) selects row n,
            ' which the following Glb_ReadHoldingRegister reads into MBVariable.MBRdRegBuf.
            Dim Dum(,) As Integer
            ' A value of 1 means no read has failed yet. Once it holds any other code, later reads
            ' leave it alone.
            Dim FirstErr As Byte = 1
            'Read from
            Dum = RDConfigComm
            ' The unlock result gates every read. If it is not 1, it becomes the return value and
            ' no register is read.
            GetDevCommCnfg = UnLockDevCnfgRdPassWord()
            If GetDevCommCnfg = 1 Then
                ' ModbusIdAddress
                MBVariable.SetMBVars(Dum, 0)
                ' The function result is overwritten by every read; the first failed read in the
                ' chain is kept in FirstErr and returned at the end.
                GetDevCommCnfg = Glb_ReadHoldingRegister()
                If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                If GetDevCommCnfg = 1 Then
                    ' Controls are updated only when their own read succeeded, so a failed read
                    ' leaves the previous value on screen.
                    NumUpDwn_Cnfg_ModBusAdr.Value = CInt(MBVariable.MBRdRegBuf(0))
                End If
                If ConTyp = 0 Then

                    ' BaudId
                    MBVariable.SetMBVars(Dum, 1)
                    GetDevCommCnfg = Glb_ReadHoldingRegister()
                    If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                    If GetDevCommCnfg = 1 Then
                        SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, MBVariable.MBRdRegBuf(0))
                    End If
                    ' ModeId
                    MBVariable.SetMBVars(Dum, 3)
                    GetDevCommCnfg = Glb_ReadHoldingRegister()
                    If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                    If GetDevCommCnfg = 1 Then
                        ' Row 3 is read in both branches. Bit 7 of that register drives the RS485
                        ' enable box here, while the Ethernet branch uses bit 8 of the same row.
                        ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 7)

                    End If

                ElseIf ConTyp = 1 Then
                    ' Row 2 holds the TCP port shown in NumUpDwn_Cnfg_ModBusTcpPort.
                    MBVariable.SetMBVars(Dum, 2)
                    GetDevCommCnfg = Glb_ReadHoldingRegister()
                    If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                    If GetDevCommCnfg = 1 Then
                        SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, MBVariable.MBRdRegBuf(0))
                    End If
                    MBVariable.SetMBVars(Dum, 3)
                    GetDevCommCnfg = Glb_ReadHoldingRegister()
                    If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                    If GetDevCommCnfg = 1 Then
                        ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(MBVariable.MBRdRegBuf(0), 8)
                    End If
                    ' This single read fills buffer entries 0 to 11, two registers per address. In
                    ' order they hold the network IP, gateway, subnet mask and three user IPs.
                    MBVariable.SetMBVars(Dum, 4)
                    GetDevCommCnfg = Glb_ReadHoldingRegister()
                    If FirstErr = 1 Then FirstErr = GetDevCommCnfg
                    If GetDevCommCnfg = 1 Then
                        ' Each register packs two octets with the low byte first. In VB, >> binds
                        ' tighter than And, so the high byte is (x >> 8) And &HFF. For example,
                        ' register &HA8C0 gives octet 1 = &HC0 = 192 and octet 2 = &HA8 = 168.
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct1, CByte(MBVariable.MBRdRegBuf(0) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct2, CByte(MBVariable.MBRdRegBuf(0) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct3, CByte(MBVariable.MBRdRegBuf(1) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_NtwIpOct4, CByte(MBVariable.MBRdRegBuf(1) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct1, CByte(MBVariable.MBRdRegBuf(2) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct2, CByte(MBVariable.MBRdRegBuf(2) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct3, CByte(MBVariable.MBRdRegBuf(3) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_GwyIpOct4, CByte(MBVariable.MBRdRegBuf(3) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct1, CByte(MBVariable.MBRdRegBuf(4) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct2, CByte(MBVariable.MBRdRegBuf(4) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct3, CByte(MBVariable.MBRdRegBuf(5) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_SubMskOct4, CByte(MBVariable.MBRdRegBuf(5) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct1, CByte(MBVariable.MBRdRegBuf(6) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct2, CByte(MBVariable.MBRdRegBuf(6) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct3, CByte(MBVariable.MBRdRegBuf(7) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp1Oct4, CByte(MBVariable.MBRdRegBuf(7) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct1, CByte(MBVariable.MBRdRegBuf(8) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct2, CByte(MBVariable.MBRdRegBuf(8) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct3, CByte(MBVariable.MBRdRegBuf(9) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp2Oct4, CByte(MBVariable.MBRdRegBuf(9) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct1, CByte(MBVariable.MBRdRegBuf(10) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct2, CByte(MBVariable.MBRdRegBuf(10) >> 8 And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct3, CByte(MBVariable.MBRdRegBuf(11) And &HFF&))
                        SetNumUpDwnValue(NumUpDwn_Cnfg_UsrIp3Oct4, CByte(MBVariable.MBRdRegBuf(11) >> 8 And &HFF&))
                    End If

                End If
                ' Returns the first failing code rather than the result of the last read, so an
                ' early failure is not hidden by later successes.
                If FirstErr <> 1 Then GetDevCommCnfg = FirstErr
            End If
        Catch ex As Exception
            If False Then MsgBox("GetDevCommCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, including a conversion error while filling the controls, makes the
            ' whole call report 0.
            GetDevCommCnfg = 0
        End Try
    End Function

    '#################################################################################################
    'Get The Polling Timer Inteval according to packet response time                                  #
    '#################################################################################################
    Public Function CalcPollTmrInterval(ByVal tck As Long) As Integer
        ' tck is a start timestamp in DateTime ticks. The method returns how many milliseconds
        ' remain of the MBVariable.MBPollTimeVar period, so that polls keep a steady pace.
        Try
            Dim p As Integer = MBPollTimeMin
            ' Reassigning the ByVal parameter does not affect the caller. After this line tck
            ' holds the elapsed ticks.
            tck = Now.Ticks - tck
            ' One tick is 100 ns, so dividing by 10000 gives milliseconds.
            Dim Dtck As Double = tck / 10000
            ' Example with a period of 500 ms: 130 ms elapsed gives 370; 490 ms elapsed leaves 10,
            ' which is under 20 and so gives MBPollTimeMin; 600 ms elapsed also gives
            ' MBPollTimeMin.
            If Dtck > MBVariable.MBPollTimeVar Then


                p = (MBPollTimeMin)
            ElseIf (MBVariable.MBPollTimeVar - Dtck) < 20 Then
                p = (MBPollTimeMin)
            Else
                p = CInt(MBVariable.MBPollTimeVar - Dtck)
            End If
            Return p
        Catch ex As Exception
            If False Then MsgBox("CalcPollTmrInterval() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any exception a fixed 1200 ms interval is returned.
            Return 1200
        End Try
    End Function

#End Region

#Region "SCADA"

    '#################################################################################################
    'Start the SCADA polling
    '#################################################################################################
    Public Function ScadaStart() As Byte
        Try
            Dim Func As Byte = 0
            ' When not connected, the timer is not touched and the function returns 0.
            If ConnectStatus Then
                FindDevice()


                ' ReadFromDevice runs only while the saved main tab setting is 0. GetDeviceCnfg
                ' always runs when connected, and its result is the return value.
                If My.Settings.MainTabPg = 0 Then ReadFromDevice()
                Func = GetDeviceCnfg()
                PollingTimer.Interval = (MBVariable.MBPollTimeVar)
                ' PollCancel is cleared before the timer is enabled, so the first tick does not
                ' stop polling straight away.
                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
                GrpBx_Gnrl_KeyBrd.Enabled = True
                MBVariable.SimButEnb = True

            Else

                TlStrpLbl1_DataSts.Text = languageDict("Pleasechecktheconnection!")
                ScanModeActive = False
            End If
            ' This runs whether or not the connection succeeded. It enables the read buttons once
            ' and then clears the flag so the block does not repeat.
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
            Return Func

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/ScadaStart() : ---> " & ControlChars.NewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    '=================================================================================================
    Public Sub ScadaStop()
        ' Only flags the stop request. The timer keeps running until the next PollingTimer tick
        ' sees PollCancel and calls SetStopParam.
        PollCancel = True
        ScanModeActive = False
    End Sub

    '#################################################################################################
    'Sub:SetStopParam()
    'Work :Stop the Polling 
    '#################################################################################################
    Private Sub SetStopParam()
        ' Disables the timer and clears both the PollStatus and ScanModeActive flags, so every
        ' state that ScadaStart raised is reset together.
        PollingTimer.Enabled = False
        PollStatus = False
        ScanModeActive = False
    End Sub
    ''' <summary>
    ''' Waits by pumping the message loop until DelayTimer has counted DelayCount down to 0. The
    ''' total wait is about ms100cnt × MBPollTimeMin milliseconds. A count of 0 or less returns at
    ''' once.
    ''' </summary>
    Private Sub Delay100ms(ByVal ms100cnt As Integer)

        DelayTimer.Interval = (MBPollTimeMin)
        DelayCount = ms100cnt
        DelayTimer.Enabled = True
        While DelayCount > 0
            ' DoEvents lets other events run during the wait, including PollingTimer ticks and
            ' user input, so those handlers can re-enter this form's code.
            System.Windows.Forms.Application.DoEvents()
        End While
        ' The loop exits when DelayCount reaches 0, which is before the tick handler's own
        ' negative check. Disabling the timer here therefore stops further decrements.
        DelayTimer.Enabled = False

    End Sub
    ''' <summary>
    ''' Each tick counts down by one. The timer turns itself off only if the count goes below zero,
    ''' which covers the case where Delay100ms is no longer waiting.
    ''' </summary>
    Private Sub DelayTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayTimer.Tick
        DelayCount -= 1
        If DelayCount < 0 Then
            DelayTimer.Enabled = False
            Exit Sub
        End If
    End Sub

    Private Sub PollingTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PollingTimer.Tick
        ' DevStatus is 0 by default when GetScadaData is not called. That case also takes the 1200
        ' ms branch below.
        Dim DevStatus As Byte
        If bool_ScadaDataCancel Then DevStatus = GetScadaData()
        ' Statuses 0, 3 and 255 switch the timer to a fixed 1200 ms interval and keep it running.
        ' Other statuses leave the interval as it was.
        If DevStatus = 0 Or DevStatus = 3 Or DevStatus = 255 Then
            'Set timer timeout to the value as the first response will return status values of the device
            PollingTimer.Interval = 1200
            PollingTimer.Enabled = True
        End If
        ' This check comes after the interval reset, so a pending cancel still disables the timer
        ' even if the block above has just re-enabled it.
        If PollCancel Then
            'This will stop the timer
            PollingTimer.Enabled = False
            SetStopParam()
        End If
        If RequestPending Then
            ' The timer is stopped before HandleRequest so that no poll tick fires while the
            ' request is being served.
            PollingTimer.Stop()
            HandleRequest()
        End If


    End Sub


#End Region

#Region "DataBinding"

    '=================================================================================================
    '=================================================================================================
    Private Sub CmbBx_Cnfg_DigIN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN02.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN03.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN04.SelectedIndexChanged, CmbBx_Cnfg_Fnc_DigIN05.SelectedIndexChanged
        ' Maps the function combo box that raised the event to its own masked text box. Index 0 is
        ' the only selection that enables that text box.
        Dim CmbText As ComboBox = CType(sender, ComboBox)
        Dim MskBx As MaskedTextBox = Nothing
        Dim Name As String = CmbText.Name
        If Name = CmbBx_Cnfg_Fnc_DigIN01.Name Then

            MskBx = Mskd_TxtBx_Cnfg_DigIN01

        ElseIf Name = CmbBx_Cnfg_Fnc_DigIN02.Name Then

            MskBx = Mskd_TxtBx_Cnfg_DigIN02


        ElseIf Name = CmbBx_Cnfg_Fnc_DigIN03.Name Then

            MskBx = Mskd_TxtBx_Cnfg_DigIN03


        ElseIf Name = CmbBx_Cnfg_Fnc_DigIN04.Name Then

            MskBx = Mskd_TxtBx_Cnfg_DigIN04


        ElseIf Name = CmbBx_Cnfg_Fnc_DigIN05.Name Then

            MskBx = Mskd_TxtBx_Cnfg_DigIN05

        End If
        ' MskBx is set only for the five combo boxes in the Handles clause. A sender outside those
        ' five would leave it Nothing.
        If CmbText.SelectedIndex = 0 Then
            MskBx.Enabled = True
        Else
            MskBx.Enabled = False
        End If


    End Sub

#Region "DataBindingFunctions"

    '-------------------------------------------------------------------------------------------------
    'Sub : Initial data binding to configuration controls
    Private Sub DataBndConfig()
        ' Sets default selections and disables the exercise schedule controls for all seven slots.
        ' Setting SelectedIndex raises each combo box's SelectedIndexChanged handler. An exception
        ' silently skips every remaining step.
        Try
            CmbBx_Cnfg_GDefDsply.SelectedIndex = 0

            CmbBx_Cnfg_Lng.SelectedIndex = 0

            ' SetRelatedDataBind runs before the exercise controls are reset.
            SetRelatedDataBind()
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

            'SettingTabControls

            CmbBx_Cnfg_Gens_ConTyp.SelectedIndex = 0
            ' The picture is set directly because index 0 is the default connection type.
            PctrBx_Cnfg_Gens_ConTyp.Image = My.Resources.CnTyp_2P3WL1L2

            CmbBx_Cnfg_MdmSlct.SelectedIndex = 0
            CmbBx_Cnfg_MdmBaud.SelectedIndex = 0
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = 0


        Catch ex As Exception
            If False Then MsgBox("DataBndConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    '-------------------------------------------------------------------------------------------------
    'Sub : Initial data binding to Digital inputs controls
    Private Sub DigInStrASCII()
        ' Walks the first child control of every page in TbCntrl_DigINCnfg and clears AsciiOnly on
        ' each masked text box, so the masks accept non-ASCII characters. A page with no child
        ' controls raises an exception, which ends the walk.
        Try
            Dim TbCntrl_Temp As New TabControl
            TbCntrl_Temp = TbCntrl_DigINCnfg
            Dim mskTxt As MaskedTextBox
            For Each TbPg As TabPage In TbCntrl_Temp.TabPages

                For Each Ctrl As Control In TbPg.Controls.Item(0).Controls

                    If TypeOf Ctrl Is MaskedTextBox Then


                        mskTxt = (CType(Ctrl, MaskedTextBox))
                        mskTxt.AsciiOnly = False

                    End If
                Next
            Next
        Catch ex As Exception
            If False Then MsgBox("DigInStrASCII() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub DataBndDigIN()
        Try
            Dim DIN_TabPages(4) As TabPage
            DIN_TabPages(0) = TbPg_DigINStd1Cnfg

            For i As Integer = 0 To 0
                ' Only DIN_TabPages(0) is walked. Controls are matched by substring because InStr
                ' returns a nonzero position, which converts to True, when the prefix occurs
                ' anywhere in the name.
                For Each Ctrl As Control In DIN_TabPages(i).Controls.Item(0).Controls
                    If TypeOf (Ctrl) Is ComboBox Then


                        'Display the String into Combo Boxes for Selection
                        If InStr(Ctrl.Name, "CmbBx_Cnfg_Fnc_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            ' AddRange appends items, so calling this routine a second time
                            ' duplicates every list.
                            Cmb.Items.AddRange(DigINDefStrDKM470)
                            ' Selecting index 1 fires CmbBx_Cnfg_DigIN_SelectedIndexChanged, which
                            ' disables the matching masked text box because the index is not 0.
                            Cmb.SelectedIndex = 1
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Ltch_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            ' InCnfgStr_DKM470 indexes 1 to 6 supply the latch, alarm, sample,
                            ' contact, switch and delay lists, each starting at index 0.
                            Cmb.Items.AddRange(InCnfgStr_DKM470(1))
                            Cmb.SelectedIndex = 0

                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Alrm_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(InCnfgStr_DKM470(2))
                            Cmb.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Smpl_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(InCnfgStr_DKM470(3))
                            Cmb.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Cntc_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(InCnfgStr_DKM470(4))
                            Cmb.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_Swtc_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(InCnfgStr_DKM470(5))
                            Cmb.SelectedIndex = 0
                        ElseIf InStr(Ctrl.Name, "CmbBx_Cnfg_IDly_DigIN") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(InCnfgStr_DKM470(6))
                            Cmb.SelectedIndex = 0
                        End If

                    End If
                Next
            Next
        Catch ex As Exception
            If False Then MsgBox("DataBndDigIN() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------
    'Sub : Initial data binding to Digital Output controls 
    Private Sub DataBndDigOUT()

        Try
            Dim DOUT_TbPgs(3) As TabPage

            DOUT_TbPgs(0) = TbPg_DigOUTStdCnfg
            DOUT_TbPgs(1) = TbPg_DigOUTExt1Cnfg
            DOUT_TbPgs(2) = TbPg_DigOUTExt2Cnfg
            DOUT_TbPgs(3) = TbPg_DigOUTLedCnfg

            ' The same output function list is also appended to AlarmsStringForOutPuts, so
            ' repeated calls grow both that list and the combo boxes.
            AlarmsStringForOutPuts.AddRange(DigOUTDefStrDKM470)
            For i As Integer = 0 To 3
                ' All four output pages are scanned. Every combo box whose name contains the
                ' function prefix gets the full list and starts at index 0.
                For Each Ctrl As Control In DOUT_TbPgs(i).Controls.Item(0).Controls
                    If TypeOf (Ctrl) Is ComboBox Then

                        If InStr(Ctrl.Name, "CmbBx_Cnfg_Fnc_DigOUT") Then
                            Dim Cmb As ComboBox = CType(Ctrl, ComboBox)
                            Cmb.Items.AddRange(DigOUTDefStrDKM470)
                            Cmb.SelectedIndex = 0
                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            If False Then MsgBox("  DataBndDigOUT() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------
    'Sub : Initial data binding to some other controls not mentioned above
    Private Sub DataBndMisc()
        Try

            CmbBx_HarmChnIx.Items.AddRange(HarmLableStrDKM470)
            ' HarmChnIx must be a valid index into HarmLableStrDKM470. Otherwise the exception is
            ' caught and the selection is left unset.
            CmbBx_HarmChnIx.SelectedIndex = HarmChnIx
        Catch ex As Exception
            If False Then MsgBox("DataBndMisc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------
    'Sub : Initial data binding to controls which will in turn affect the other related controls
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case 1
                Case 0
                Case 2
            End Select
        Catch ex As Exception
            If False Then MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#End Region


End Class
End Namespace
