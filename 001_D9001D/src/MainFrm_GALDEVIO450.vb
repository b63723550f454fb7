' Stages device configuration into the shared Modbus write buffer MBWrRegBuf and reads a 16-bit
' input-flag register into GlobalInputFlagState and LED pictures. It also opens USB or TCP/IP
' sessions and turns menu and button clicks into queued requests. Click handlers do no device I/O:
' they set RequestType to a code, raise RequestPending and FastRqstRspns, and leave the work to
' whatever consumes that request. Each device call follows one order: fill MBWrRegBuf or
' MBRegisterDataVar, call SetMBVars with the start register, a count and 1, then call a Glb_ read
' or write routine and test its status. Text fields are packed two bytes per register, low byte
' first.
Imports System.IO.Ports
Imports System.Data.OleDb

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits Form

#Region " Device interface "
    Private Function InitGetCnfgCommPrm() As Byte
        Try
            'CONFIGURATION Paramaters
            'Sync & Async Server 1 & 2
            For I = 0 To 10 Step 1
                ' Eleven registers (22 bytes) per address: the first set fills 176 to 186 and the
                ' second 187 to 197, so the two fields sit back to back ahead of their ports at
                ' 198 and 199.
                MBWrRegBuf(176 + I) = sntpIpAddr1(2 * I)
                MBWrRegBuf(176 + I) += CUShort(sntpIpAddr1(2 * I + 1)) << 8
                MBWrRegBuf(187 + I) = sntpIpAddr2(2 * I)
                MBWrRegBuf(187 + I) += CUShort(sntpIpAddr2(2 * I + 1)) << 8
            Next
            MBWrRegBuf(198) = sntpPortNum1
            MBWrRegBuf(199) = sntpPortNum2
            'Async Server 1 
            MBWrRegBuf(255) = server1SendType
            ' The address fills 256 to 266, the user name 270 to 280 and the password 281 to 291;
            ' the three scalars written after the loop take the gap at 267 to 269.
            For I = 0 To 10 Step 1
                MBWrRegBuf(256 + I) = server1IpAddr(2 * I)
                MBWrRegBuf(256 + I) += CUShort(server1IpAddr(2 * I + 1)) << 8
                MBWrRegBuf(270 + I) = server1UserName(2 * I)
                MBWrRegBuf(270 + I) += CUShort(server1UserName(2 * I + 1)) << 8
                MBWrRegBuf(281 + I) = server1Password(2 * I)
                MBWrRegBuf(281 + I) += CUShort(server1Password(2 * I + 1)) << 8
            Next
            MBWrRegBuf(267) = server1SendDirection
            MBWrRegBuf(268) = server1PortNum1
            MBWrRegBuf(269) = server1PortNum2
            MBWrRegBuf(292) = server1FileType
            'Async Server 2 
            MBWrRegBuf(293) = server2SendType
            ' Same layout as the first server shifted by 38 registers: address 294 to 304, scalars
            ' 305 to 307, user name 308 to 318, password 319 to 329, file type 330.
            For I = 0 To 10 Step 1
                MBWrRegBuf(294 + I) = server2IpAddr(2 * I)
                MBWrRegBuf(294 + I) += CUShort(server2IpAddr(2 * I + 1)) << 8
                MBWrRegBuf(308 + I) = server2UserName(2 * I)
                MBWrRegBuf(308 + I) += CUShort(server2UserName(2 * I + 1)) << 8
                MBWrRegBuf(319 + I) = server2Password(2 * I)
                MBWrRegBuf(319 + I) += CUShort(server2Password(2 * I + 1)) << 8
            Next
            MBWrRegBuf(305) = server2SendDirection
            MBWrRegBuf(306) = server2PortNum1
            MBWrRegBuf(307) = server2PortNum2

            MBWrRegBuf(330) = server2FileType
            ' Eleven registers at 334 to 344 followed by the port at 345; registers 331 to 333 are
            ' not written by this function.
            For I = 0 To 10 Step 1
                MBWrRegBuf(334 + I) = norbetecIpAddr(2 * I)
                MBWrRegBuf(334 + I) += CUShort(norbetecIpAddr(2 * I + 1)) << 8
            Next
            MBWrRegBuf(345) = norbetecPortNum
            'Communication Parameters 
            'GPRS 1 
            For I = 0 To 21 Step 1
                ' APN fields are twice as long: 22 registers (44 bytes) at 487 to 508, with user
                ' name 509 to 519 and password 520 to 530 from the next loop.
                MBWrRegBuf(487 + I) = apnIpAddr1(2 * I)
                MBWrRegBuf(487 + I) += CUShort(apnIpAddr1(2 * I + 1)) << 8
            Next
            For I = 0 To 10 Step 1
                MBWrRegBuf(509 + I) = apnUserName1(2 * I)
                MBWrRegBuf(509 + I) += CUShort(apnUserName1(2 * I + 1)) << 8
                MBWrRegBuf(520 + I) = apnPassword1(2 * I)
                MBWrRegBuf(520 + I) += CUShort(apnPassword1(2 * I + 1)) << 8
            Next
            'GPRS 2 
            For I = 0 To 21 Step 1
                ' The second GPRS block repeats the first one 44 registers later: 531 to 552, then
                ' 553 to 563 and 564 to 574.
                MBWrRegBuf(531 + I) = apnIpAddr2(2 * I)
                MBWrRegBuf(531 + I) += CUShort(apnIpAddr2(2 * I + 1)) << 8
            Next
            For I = 0 To 10 Step 1
                MBWrRegBuf(553 + I) = apnUserName2(2 * I)
                MBWrRegBuf(553 + I) += CUShort(apnUserName2(2 * I + 1)) << 8
                MBWrRegBuf(564 + I) = apnPassword2(2 * I)
                MBWrRegBuf(564 + I) += CUShort(apnPassword2(2 * I + 1)) << 8
            Next
            InitGetCnfgCommPrm = 1
        Catch ex As System.Exception
            If False Then MsgBox("InitGetCnfgCommPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgCommPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Writes single-register time and retry settings to their slots, each value taken as is;
    ''' returns 1, or 0 when an exception is caught.
    ''' </summary>
    Private Function InitGetCnfgTimePrm() As Byte
        Try
            'CONFIGURATION Paramaters
            'Date/Time
            MBWrRegBuf(0) = rtcCalibration
            MBWrRegBuf(159) = localTimeZone
            MBWrRegBuf(205) = readyStateSendingPeriod
            'Remote Connection
            MBWrRegBuf(251) = messageOverTimeSync
            MBWrRegBuf(252) = messageOverTimeAsync
            MBWrRegBuf(253) = unsuccessSendingNumber
            MBWrRegBuf(254) = unsuccessSendingTryPeriod
            InitGetCnfgTimePrm = 1
        Catch ex As System.Exception
            If False Then MsgBox("InitGetCnfgTimePrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgTimePrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs four relays, each a 9-register block: four registers of identity code, one operation
    ''' register, then four of address. Relay 1 uses 431 to 439, and each later relay starts 9
    ''' further on (440, 449, 458), ending at 466. Each code and address array must hold at least 8
    ''' bytes; returns 1, or 0 on an exception.
    ''' </summary>
    Private Function InitGetCnfgRelayPrm() As Byte
        Try
            'CONFIGURATION Paramaters
            'Relay 1
            For I = 0 To 3 Step 1
                MBWrRegBuf(431 + I) = relay1IdentityCode(2 * I)
                MBWrRegBuf(431 + I) += CUShort(relay1IdentityCode(2 * I + 1)) << 8
                MBWrRegBuf(436 + I) = relay1Addr(2 * I)
                MBWrRegBuf(436 + I) += CUShort(relay1Addr(2 * I + 1)) << 8
            Next
            ' The operation value takes the fifth register of the block, between the identity code
            ' and the address.
            MBWrRegBuf(435) = relay1Op
            'Relay 2
            For I = 0 To 3 Step 1
                MBWrRegBuf(440 + I) = relay2IdentityCode(2 * I)
                MBWrRegBuf(440 + I) += CUShort(relay2IdentityCode(2 * I + 1)) << 8
                MBWrRegBuf(445 + I) = relay2Addr(2 * I)
                MBWrRegBuf(445 + I) += CUShort(relay2Addr(2 * I + 1)) << 8
            Next
            MBWrRegBuf(444) = relay2Op
            'Relay 3
            For I = 0 To 3 Step 1
                MBWrRegBuf(449 + I) = relay3IdentityCode(2 * I)
                MBWrRegBuf(449 + I) += CUShort(relay3IdentityCode(2 * I + 1)) << 8
                MBWrRegBuf(454 + I) = relay3Addr(2 * I)
                MBWrRegBuf(454 + I) += CUShort(relay3Addr(2 * I + 1)) << 8
            Next
            MBWrRegBuf(453) = relay3Op
            'Relay 4
            For I = 0 To 3 Step 1
                MBWrRegBuf(458 + I) = relay4IdentityCode(2 * I)
                MBWrRegBuf(458 + I) += CUShort(relay4IdentityCode(2 * I + 1)) << 8
                MBWrRegBuf(463 + I) = relay4Addr(2 * I)
                MBWrRegBuf(463 + I) += CUShort(relay4Addr(2 * I + 1)) << 8
            Next
            MBWrRegBuf(462) = relay4Op

            InitGetCnfgRelayPrm = 1
        Catch ex As System.Exception
            If False Then MsgBox("InitGetCnfgRelayPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgRelayPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Writes identity values: a plate code at 664, two 2-register text fields at 665–666 and
    ''' 667–668 (4 bytes each), and three period values at 669 to 671. A 9-register (18-byte) serial
    ''' number goes to 111 to 119, apart from the rest. Returns 1, or 0 on an exception.
    ''' </summary>
    Private Function InitGetCnfgGBOXPrm() As Byte
        Try
            'GBOX(Identity) paramaters
            MBWrRegBuf(664) = cityPlateCode
            For I = 0 To 1 Step 1
                MBWrRegBuf(665 + I) = conventionalSymbol(2 * I)
                MBWrRegBuf(665 + I) += CUShort(conventionalSymbol(2 * I + 1)) << 8
                MBWrRegBuf(667 + I) = locationCode(2 * I)
                MBWrRegBuf(667 + I) += CUShort(locationCode(2 * I + 1)) << 8
            Next
            MBWrRegBuf(669) = restartPeriod
            MBWrRegBuf(670) = defaultCounterReadOutReadPeriod
            MBWrRegBuf(671) = defaultCounterLoadProfileReadPeriod
            'Serial Number
            For I = 0 To 8 Step 1
                MBWrRegBuf(111 + I) = serialNumber(2 * I)
                MBWrRegBuf(111 + I) += CUShort(serialNumber(2 * I + 1)) << 8
            Next
            InitGetCnfgGBOXPrm = 1
        Catch ex As System.Exception
            If False Then MsgBox("InitGetCnfgGBOXPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgGBOXPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Reads one holding register at CURRENT_FLAG_00. Only on a positive status does it store the
    ''' value in GlobalInputFlagState and set one LED per bit, so on a non-positive status neither
    ''' the variable nor the LEDs change. Returns the read status, or 0 when an exception is caught.
    ''' </summary>
    Public Function InputFlags_ReadFromDevice() As Byte
        Dim ReadStatus As Short = 0

        Try
            Dim u16Val As UInt16
            Dim i As Integer
            ReadStatus = 0
            SetMBVars(CURRENT_FLAG_00, 1, 1)
            ReadStatus = Glb_ReadHoldingRegister()
            If ReadStatus > 0 Then
                u16Val = MBRdRegBuf(0)
                GlobalInputFlagState = MBRdRegBuf(0)
                ' Bit i drives control PctBx_InputFlag_(i+1), so a value of 5 (bits 0 and 2)
                ' lights LEDs 1 and 3 and darkens the other 14; with i at most 15, i Mod 16 equals
                ' i.
                For i = 0 To 15 Step 1
                    If ((u16Val >> (i Mod 16)) And 1) > 0 Then
                        SelectUserOutputsControls("PctBx_InputFlag_", i + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_InputFlag_", i + 1, 0)
                    End If
                Next i
            End If
            Return ReadStatus
        Catch ex As System.Exception
            If False Then MsgBox("InputFlags_ReadFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Does the same read but leaves the LEDs alone, refreshing only GlobalInputFlagState; the
    ''' register is given here as the literal 160 rather than CURRENT_FLAG_00.
    ''' </summary>
    Public Function InputFlags_ReadFromDevice_OnlyVariable() As Byte
        Dim ReadStatus As Short = 0
        Try
            Dim u16Val As UInt16

            ReadStatus = 0
            SetMBVars(160, 1, 1)
            ReadStatus = Glb_ReadHoldingRegister()
            If ReadStatus > 0 Then
                u16Val = MBRdRegBuf(0)
                GlobalInputFlagState = MBRdRegBuf(0)
            End If
            Return ReadStatus
        Catch ex As System.Exception
            If False Then MsgBox("InputFlags_ReadFromDevice_OnlyVariable() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Finds the control in TblLayout_InputFlags whose name is exactly type followed by index and
    ''' hands it to Set_InputFlagState. The exact comparison matters because the Contains test alone
    ''' would let a request for PctBx_InputFlag_1 also match PctBx_InputFlag_10 through 16. Only the
    ''' first exact match is updated, and a name that is not found changes nothing.
    ''' </summary>
    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim expectedName As String
        Dim ctrlName As String
        For Each ctrl As Control In TblLayout_InputFlags.Controls
            If ctrl.Name.ToString.Contains(type) Then
                expectedName = type + index.ToString
                ctrlName = ctrl.Name.ToString
                If expectedName = ctrlName Then
                    Set_InputFlagState(state, ctrl)
                    Return
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Any positive state shows the lit yellow LED image; zero or a negative state shows the unlit
    ''' one.
    ''' </summary>
    Public Sub Set_InputFlagState(ByVal State As Integer, ByRef cntrl As Control)
        Try
            If State > 0 Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As System.Exception
            If False Then MsgBox("Set_InputFlagState() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Public Sub Remote_Connect()
        ' The USB or TCP/IP connect runs before ConnectStatus is tested. When connected, CancelMonitoring
        ' picks between ScadaStart and the polling timer, and nothing starts otherwise.
        If ConnectionDataPack.ConnectionType = 3 Then
            Remote_USB_Connect()
        ElseIf ConnectionDataPack.ConnectionType = 1 Then
            Remote_TCP_Connect()
        End If
        If ConnectStatus And ConnectionDataPack.CancelMonitoring Then
            ScadaStart()
        ElseIf ConnectStatus And (Not ConnectionDataPack.CancelMonitoring) Then
            PollingTimer.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Readies state for a TCP/IP session: clears any pending request, sets ConnectType to 1, marks
    ''' the next data as the first, and copies CancelMonitoring into bool_ScadaDataCancel.
    ''' FindDevice runs and CnctTypImg(1) is shown only when ConnectStatus is already set; otherwise
    ''' the icon is cleared.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        RequestPending = False
        ConnectType = 1
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            FindDevice()
            Me.TlStrpLbl_CnctType.BackgroundImage = CnctTypImg(1)
        Else
            Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' USB counterpart of Remote_TCP_Connect with ConnectType 2; FindDevice runs only when
    ''' ConnectStatus is set, and the status icon is cleared in both branches.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim bRetVal As String = String.Empty

        RequestPending = False 'Set Request var to false because of changed port attrs or opend port attrs
        ConnectType = 2
        FirstTimeDataReady = True
        bool_ScadaDataCancel = ConnectionDataPack.CancelMonitoring
        If ConnectStatus Then
            bRetVal = FindDevice()
            Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
        Else
            Me.TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

#End Region

#Region " Menus "
    ''' <summary>
    ''' Queues request code 2. The handlers below use 4 for write to device, 5 for write to file, 3
    ''' for read from file, 6 for boot mode, 8 for factory settings, 10 for restart, and 12 and 13
    ''' for test mode on and off. The time buttons use 9 to set and 11 to get. Each click overwrites
    ''' RequestType, so only the last click before the request is taken is kept.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        RequestType = 2
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_WrToDev_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        RequestType = 4
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_WrToFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToFile.Click
        RequestType = 5
        RequestPending = True
        FastRqstRspns = True
    End Sub
    Private Sub Btn_RdFrmFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmFile.Click
        RequestType = 3
        RequestPending = True
        FastRqstRspns = True
    End Sub

    Private Sub ToolStripMenuItemBootMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemBootMode.Click
        RequestType = 6
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Sends a single-register write of value 1 to register 8200. The whole write buffer is cleared
    ''' first, so configuration staged by the InitGetCnfg functions no longer sits in it after this
    ''' command. Success is reported only for status 1; any other status stays silent.
    ''' </summary>
    Private Sub BootMode()
        Try
            Dim WriteStatus As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8200, 1, 1) 'Only one value set, so length = 1, offset = 0
            WriteStatus = Glb_WriteSingleRegister()
            If WriteStatus = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As System.Exception
            MsgBox("BootMode()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub ReturnFactorySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnFactorySettingsToolStripMenuItem.Click
        RequestType = 8
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Same single-register pattern as BootMode, writing 1 to register 8195.
    ''' </summary>
    Private Sub ReturnFactorySettings()
        Try
            Dim WriteStatus As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8195, 1, 1) 'Only one value set, so length = 1, offset = 0
            WriteStatus = Glb_WriteSingleRegister()
            If WriteStatus = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As System.Exception
            MsgBox("ReturnFactorySettings()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub RestartDeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartDeviceToolStripMenuItem.Click
        RequestType = 10
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Same single-register pattern, but writes the value 14536 to register 8210.
    ''' </summary>
    Private Sub RestartDevice()
        Try
            Dim WriteStatus As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 14536
            SetMBVars(8210, 1, 1) 'Only one value set, so length = 1, offset = 0
            WriteStatus = Glb_WriteSingleRegister()
            If WriteStatus = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As System.Exception
            MsgBox("RestartDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub EnableTestModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTestModeToolStripMenuItem.Click
        RequestType = 12
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Writes 1 to register 8225. testMode is set and GetRTUModbusFlags called only after a status
    ''' of 1, so after a failed write the local flag keeps its old value.
    ''' </summary>
    Private Sub EnableTestMode()
        Try
            Dim WriteStatus As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8225, 1, 1) 'Only one value set, so length = 1, offset = 0
            WriteStatus = Glb_WriteSingleRegister()
            If WriteStatus = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
                testMode = True
                GetRTUModbusFlags()
            End If
        Catch ex As System.Exception
            MsgBox("EnableTestMode()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub DisableTestModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTestModeToolStripMenuItem.Click
        RequestType = 13
        RequestPending = True
        FastRqstRspns = True
    End Sub
    ''' <summary>
    ''' Mirror of EnableTestMode: uses register 8226 and clears testMode on success.
    ''' </summary>
    Private Sub DisableTestMode()
        Try
            Dim WriteStatus As Byte = 0
            Array.Clear(MBWrRegBuf, 0, MBWrRegBuf.Length)
            MBRegisterDataVar = 1
            SetMBVars(8226, 1, 1) 'Only one value set, so length = 1, offset = 0
            WriteStatus = Glb_WriteSingleRegister()
            If WriteStatus = 1 Then
                MsgBox("Write OK... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
                testMode = False
                GetRTUModbusFlags()
            End If
        Catch ex As System.Exception
            MsgBox("DisableTestMode()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region " Configuration "
    ''' <summary>
    ''' The two radio buttons form a pair, and only the handler of the newly checked button acts:
    ''' the PC-time choice disables both pickers and the user-time choice enables them. The
    ''' unchecking event of the other button does nothing.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked Then
            Me.DtTmPckr_Cnfg_MdDate.Enabled = False
            Me.DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            Me.DtTmPckr_Cnfg_MdDate.Enabled = True
            Me.DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The request is queued only while AllEvntEnb is set; otherwise the click is ignored.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    ''' <summary>
    ''' Writes seven registers from 5120 on: year, month, day, day of week, hour, minute and second.
    ''' PC-time mode takes them all from one reading of Now, so every field belongs to the same
    ''' instant. User mode takes the date parts from the date picker and the time parts from the
    ''' time picker. A failed write or an exception is reported in a message box.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim Bytes() As UInt16
        Dim WriteStatus As Byte
        Dim i As Integer
        Try
            ReDim Bytes(6)
            'Read selection from rdbtns
            If RdBtn_Cnfg_MdPcTm.Checked Then
                Dim TmNow As DateTime = Now
                Bytes(0) = TmNow.Year
                Bytes(1) = TmNow.Month
                Bytes(2) = TmNow.Day
                ' DayOfWeek converts to 0 for Sunday through 6 for Saturday, so a Sunday sends 0.
                Bytes(3) = TmNow.DayOfWeek
                Bytes(4) = TmNow.Hour
                Bytes(5) = TmNow.Minute
                Bytes(6) = TmNow.Second
            Else
                Bytes(0) = DtTmPckr_Cnfg_MdDate.Value.Year
                Bytes(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                Bytes(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                Bytes(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                Bytes(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                Bytes(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                Bytes(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If
            'Try to write to device
            WriteStatus = 0
            For i = 0 To 6 Step 1
                MBWrRegBuf(i) = Bytes(i)
            Next
            ' The count of 7 matches the seven registers copied just above into MBWrRegBuf(0)
            ' through MBWrRegBuf(6).
            SetMBVars(5120, 7, 1)
            WriteStatus = Glb_WriteMultiRegister()
            If WriteStatus <> 1 Then
                MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Like the time-set button, queues code 11 only while AllEvntEnb is set.
    ''' </summary>
    Private Sub Btn_Cnfg_Mdl_TimeGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeGet.Click
        If AllEvntEnb Then
            RequestType = 11
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub

#End Region

End Class
End Namespace
