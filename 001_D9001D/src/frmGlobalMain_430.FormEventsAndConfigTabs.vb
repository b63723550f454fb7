' The form sets up the device screen on load and drives a device-reboot command and a progress
' bar. It keeps the read/write buttons in step and maps tree-view selections onto tab controls. On
' load it hands its status-strip items and timer to shared variables, then connects and builds its
' controls in a fixed order. The reboot path goes from a confirmation dialog to a password unlock,
' then to a Modbus single-register write sent as a HID report, then to a timed wait and the USB
' close. Tree navigation turns a node's text into a tab control through DT_Tables, whose column 0
' holds a control name and column 1 its display text.
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

#Region "Events"
    ''' <summary>
    ''' Disposes this form while it closes and hands control back to frmMainConnection by making it
    ''' visible and clearing its _FormShowEnable flag.
    ''' </summary>
    Private Sub frmGlobalMain_430_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The shared-variable assignments come before Remote_Connect and the Init calls, so those
    ''' steps can already reach the timer and status items. An exception in any step skips all later
    ''' steps with no message, because the Catch is empty.
    ''' </summary>
    Private Sub frmGlobalMain_430_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' After these lines, code outside this form updates the connection LEDs, data label
            ' and progress bar through these shared references.
            MainControlModule.PollingTimer = PollingTimer
            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False
            StateDataReady = TlStrpLbl6_ConSts
            StateLabel = TlStrpLbl1_DataSts
            StateLedRx = TlStrpLbl2_ConSts
            StateLedTx = TlStrpLbl4_ConSts
            StateProgress = TlStrpPrgrssBr

            Remote_Connect()

            InitFormControls()
            Init_ScopeChart()
            Init_HarmonicChart()
            CheckIfScadaPanelSelected()
            WorkOffLineBuffOp()
            Init_EventsTable()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when workOfflineDKM411 is set. It copies MBRdRegBuffByte into the configuration
    ''' buffer and fills the GUI from it as a normal read would. It then enables the file buttons
    ''' and shows DevTypInfo(0) as four hex digits, so 291 prints as "0123".
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If workOfflineDKM411 Then
            DK124_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
            Btn_RdFrmFile.Enabled = True
            Btn_WrToFile.Enabled = True
            TlStrpLbl1_DeviceID.Text = "Device ID: " & DevTypInfo(0) _
                                        .ToString("X4")
            MsgBox("Read Ok!", MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End If

    End Sub

    ''' <summary>
    ''' Searches only the form's direct children, not nested containers, and adds nothing. Because
    ''' the loop does not stop at the first hit, it returns the last control whose Name matches, or
    ''' Nothing when none does.
    ''' </summary>
    Private Function AddControlToContainer(CntrlName As String) As Control
        Dim myControl As Control = Nothing

        For Each Cntrl As Control In Me.Controls
            If Cntrl.Name = CntrlName Then
                myControl = Cntrl
            End If
        Next

        Return myControl

    End Function

    Private Sub BtMdTlStrpMnItm_Click(sender As Object, e As EventArgs) _
    Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    ''' <summary>
    ''' Cancel does nothing. After OK, the boot command is sent only if UnLockDevCnfgRdPassWord
    ''' returns exactly 1. Success is judged by UsbBufWrSucces, not by the Boolean that
    ''' SendBootCommand_124 returns.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim str As String = ""
        str = "  When you press the OK button, the device will re-start " & _
            "the software in update mode."
        str &= " During this process, unable to perform the main functions " & _
            "of the device and the connection will be lost."
        str &= " For the system safety, make sure the device is unplugged " & _
            "to the mains and genset connections."
        str &= " When the software installation process is complete, " & _
            "restart the device."
        str &= " After this process, your device updated and ready to " & _
            "connect with Rainbow Plus software."

        If MsgBox(str, MsgBoxStyle.OkCancel, "Warning!") = _
            MsgBoxResult.Ok Then
            If UnLockDevCnfgRdPassWord() = 1 Then
                SendBootCommand_124()
                ' On a successful write the device is leaving normal mode, so the USB link is
                ' closed and scanning is switched off, ready for the device to restart.
                If UsbBufWrSucces Then
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ScanModeActive = False
                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the boot " & _
                        "command !"
                End If
            Else
                MsgBox("Password Fail")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when ConnectStatus is False and nothing is sent. SetMBVars is given
    ''' &amp;H4006 and the register value is 1, and MBWriteSingleRegister builds the frame in
    ''' MBTxBuf. Its status byte is passed to ExchangeInputAndOutputReports.
    ''' </summary>
    Private Function SendBootCommand_124() As Boolean
        Dim retFlg As Boolean = True
        Dim sts As Byte = 0

        ClrMBVars()
        If ConnectStatus Then
            MBRegisterDataVar = 1
            SetMBVars(&H4006, 1, 1)
            sts = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, _
                                                         MBRegisterDataVar, _
                                                         MBTxBuf)
            Try
                ' The HID device is searched for only when it has not been found yet. If it still
                ' cannot be found, the frame is built but never sent.
                If myDeviceDetected = False Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected Then
                    ExchangeInputAndOutputReports(sts)
                End If
            Catch ex As Exception
                retFlg = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' Blocks for up to MBUsbPcktDly milliseconds so the device can act on the packet. The
            ' loop ends when TimeOutFlag becomes True or AllLoopEnable turns False, and it pumps
            ' UI messages with a 2 ms sleep between checks. A delay of zero or less skips the
            ' wait.
            If (MBUsbPcktDly > 0) Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                Do While ((TimeOutFlag = False) And (AllLoopEnable = True))
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                Loop
            End If
        Else
            retFlg = False
        End If

        Return retFlg

    End Function

    ''' <summary>
    ''' True shows the bar, resets PrgrsBarCnt to 0 and sets the bar's maximum to the expected
    ''' number of steps. False hides the bar and zeroes it. TCPIP, SCADA and SERIAL use one step per
    ''' block times Cfc, so the defaults give 32 * 1 = 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, _
                               Optional ByVal RegCnt As Integer = 64, _
                               Optional ByVal BlckCnt As Integer = 32, _
                               Optional ByVal Cfc As Integer = 1, _
                               Optional RdWr As Integer = 0)
        Try
            Dim maxVal As Integer
            If sts Then
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.TCPIP
                        maxVal = BlckCnt * Cfc
                    Case ConnectionTypes.SCADA
                        maxVal = BlckCnt * Cfc
                    Case ConnectionTypes.SERIAL
                        maxVal = BlckCnt * Cfc
                    ' USB counts packets rather than blocks, using RegCnt * BlckCnt registers
                    ' split into packets of UsbMaxDataSize.
                    Case ConnectionTypes.USB
                        Dim RegNum As Integer = RegCnt * BlckCnt
                        ' A non-zero RdWr selects 26 registers per packet. With the defaults, 2048
                        ' \ 26 = 78 with 20 left over, so the maximum is 79. If RegNum is 28 or
                        ' less on a read, maxVal stays 0, and so does any connection type not
                        ' listed.
                        If RdWr = 0 Then
                            UsbMaxDataSize = 28
                        Else
                            UsbMaxDataSize = 26
                        End If
                        If RegNum > UsbMaxDataSize Then
                            ' With the defaults on a read, RegNum is 64 * 32 = 2048 and 2048 \ 28
                            ' = 73 with 4 left over, so the remainder branch sets maxVal to (73 +
                            ' 1) * 1 = 74. CByte throws OverflowException above 255, and the empty
                            ' Catch then leaves the bar as it was.
                            maxVal = CByte(RegNum \ UsbMaxDataSize) * Cfc
                            If ((RegNum Mod UsbMaxDataSize) > 0) Then
                                maxVal = CByte((RegNum \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = maxVal
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every TabControl in MainForm_ConfigurationTabs together.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each selectedTab As TabControl In MainForm_ConfigurationTabs
            selectedTab.Enabled = state
        Next
    End Sub

    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub

    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub

    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            ' JustRead and JustWrite clear all four buttons first, while ReadAvaible and
            ' WriteAvaible leave the other pair as it is.
            Case ReadWriteButtonsState.JustRead
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
            ' AllAvaible also enables Btn_WriteDataLogToFile, but AllDisable leaves that button
            ' unchanged.
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_WriteDataLogToFile.Enabled = True
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' For a child node, the parent's text picks the tab control and the node's own text picks the
    ''' page within it. For a root node, the tab control is shown with its first page.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tabToGoTo As TabControl = _
                CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If tabToGoTo IsNot Nothing Then
                tabToGoTo.SelectTab( _
                    CheckIfTabPageSelected(tabToGoTo, _
                                           TrVw_Configuration.SelectedNode.Text))
            End If

        Else
            Dim tabToGoTo As TabControl = _
                CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If tabToGoTo IsNot Nothing Then
                tabToGoTo.SelectTab(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose Text equals nName, or -1 if no page
    ''' matches.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, _
                                             ByVal nName As String) As Integer
        Dim returnValue As Integer = 0
        For Each selectedTab As TabPage In tabCnt.TabPages
            If selectedTab.Text = nName Then
                Return returnValue
            End If
            returnValue += 1
        Next

        Return -1

    End Function

    ''' <summary>
    ''' For Each casts every child of Pnl_Main to TabControl, so any other kind of control there
    ''' raises InvalidCastException. On the first match by display name, every tab control is hidden
    ''' and only the match is shown, so exactly one is visible.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        Dim returnName As String
        For Each selectedTab As TabControl In Pnl_Main.Controls
            returnName = FindTabName_InTableEditor(selectedTab.Name)
            If returnName IsNot Nothing Then
                If tName = returnName Then
                    For Each selectedTab_1 As TabControl In Pnl_Main.Controls
                        selectedTab_1.Visible = False
                    Next
                    selectedTab.Visible = True
                    Return selectedTab
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a control name to its display text: the first row whose column 0 equals tName wins and
    ''' column 1 is returned, or Nothing when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim returnValue As String = Nothing
        For Each dRow As DataRow In DT_Tables.Rows
            If dRow(0) = tName Then
                Return dRow(1)
            End If
        Next
        Return returnValue
    End Function

    ''' <summary>
    ''' Only child nodes change the page, and root nodes do nothing. The loop does not stop at a
    ''' match, so if several pages share the node's text, the last one is selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            For Each selectTab As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = selectTab.Text Then
                    Tab_Scada.SelectedTab = selectTab
                End If
            Next
        End If
    End Sub

#End Region

End Class
End Namespace
