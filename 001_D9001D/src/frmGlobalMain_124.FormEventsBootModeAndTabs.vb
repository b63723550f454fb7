' Runs a device configuration window. On load it renames controls for a non-English language,
' hands the polling timer and the status-bar items to the shared MainControlModule and MBVariable,
' connects, and builds the charts and events table. When working offline it fills the parameter
' controls from bytes that were already loaded. Menu and button handlers lead to the boot-mode,
' read and write routines. The boot command is a single Modbus register write sent through
' MBVariable and followed by a wait that keeps the message loop running. The configuration and
' SCADA trees decide which tab control and page are shown, through the name pairs in DT_Tables,
' and opening the third or fourth SCADA page queues the scope and THD reading job.
Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

#Region "-6. SomeEventFunctions ------------------------------------------------------------------------------"
    ''' <summary>
    ''' The form is disposed first, and then the connection window is shown again with its own show
    ''' flag cleared, so closing this window always returns to the connection window.
    ''' </summary>
    Private Sub frmGlobalMain_124_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
        frmMainConnection.Visible = True                                    'Show Main Form
        frmMainConnection._FormShowEnable = False                           'Disable Main Show Form
    End Sub
    Private Sub frmGlobalMain_124_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception ends the Try silently and skips every later step, so the order matters. A
        ' non-English language renames the controls first, and the status-bar items reach
        ' MBVariable before Remote_Connect and the init routines run.
        Try
            If (MainControlModule.softwareLanguageStr <> "ENGLISH") Then                        'Change Components Name (If it's NOT ENGLISH-This software Consists ONLY ENGLISH or TURKISH)
                ChangeComponentNameForTR()
            End If
            MainControlModule.PollingTimer = PollingTimer                           'Polling Timer Control For Main Module
            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False

            MBVariable.StateDataReady = TlStrpLbl6_ConSts                           'Modbus Variable Data Connection Status Control
            MBVariable.StateLabel = TlStrpLbl1_DataSts                              'Modbus Variable Data Show Control
            MBVariable.StateLedRx = TlStrpLbl2_ConSts                               'Modbus Variable Data Connection Status Control
            MBVariable.StateLedTx = TlStrpLbl4_ConSts                               'Modbus Variable Data Connection Status Control
            MBVariable.StateProgress = TlStrpPrgrssBr                               'Modbus Variable Data Progress Bar Status Control
            Remote_Connect()
            InitFormControls()
            Init_ScopeChart()
            Init_HarmonicChart()
            CheckIfScadaPanelSelected()
            Init_EventsTable()
            WorkOffLineBuffOp()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The buffers, lists, timers and text tables the window's code works on, as its sibling windows
    ''' create them.
    ''' </summary>
    Public Sub New()
        ' Both configuration buffers hold 4096 bytes, indices 0 to 4095. The offline path later
        ' replaces DK124_ConfigBuffer with the array that was read in.
        DK124_ConfigBuffer = New Byte(4095) {}
        DK124_ConfigBufferNoneConverted = New Byte(4095) {}
        ParameterControlsList = New List(Of Control)
        DT_Config = New DataSet
        MainForm_ConfigurationTabs = New List(Of TabControl)
        DelayTimer = New System.Windows.Forms.Timer
        PollingTimer = New System.Windows.Forms.Timer
        JobList = New List(Of JobToDo)
        ' Boolean(10) gives 11 channel flags, indices 0 to 10. Both chart scale values start at 1.
        HarmonicScopeChannles = New Boolean(10) {}
        HarmonicTHDChannels = New Boolean(10) {}
        THDScaleValue = 1
        ScopeScaleValue = 1
        Records = New List(Of EventLog)
        RecordsSorted = New List(Of EventLog)
        EventsDataSet = New DataSet
        DK411_Counters = New Counters
        str411_ProgrammingLevel = {"Level 0 Password", "Level 1 Password", "Level 2 Password", "Level 3 Password"}
        str124_GensetInput_FanStatusChange = {"Deactive", "Active"}
        str124_ModeChange = {"Manuel Mode", "Auto Mode"}
        str124_Alarms = {"", "Line Not 3 Phase", "1. Not 3 Phase", "L123 --> L231", "High Voltage", "Low Voltage", "High Frequency", "Low Frequency", "High Active Power", "Low Active Power",
                         "Over Compensation", "Insufficient Compensation", "Cos Over Comp.", "Cos Insufficient Comp.", "High Current", "High THDV", "High THDI", "Deflect Ratio Relay", "Voltage Unbalance", "Current Unbalance", "Deflect Ratio TR.", "Deflect Ratio SVC", "Phase Sequence",
                         "Capacitor Error", "High Temp.", "Temperature Rs.", "Low Temp.", "Temp. Sensor F.", "L123 --> L312", "Reserved Alarm 01", "Reserved Alarm 02", "Reserved Alarm 03", "Reserved Alarm 04"}
        ' Entry 0 of str124_Alarms is empty and Skip(1) drops it, so str124_Alarms_Screen(0) is
        ' "Line Not 3 Phase", the same text as str124_Alarms(1). Every index in the screen list is
        ' one lower than in the full list.
        str124_Alarms_Screen = str124_Alarms.Skip(1).ToArray()
        EvntSvFileTitle = "Events Save To File"
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Releases the designer's components with the form (its Tmr_Scada among them, which would
    ''' otherwise go on polling for a window that is gone).
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Offline only: the configuration bytes the connection window loaded from the .prm file become
    ''' the configuration buffer, the parameter controls are filled from them, and edits are allowed.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        ' workOfflineDKM411 alone decides this. When it is False, the buffer from the constructor
        ' stays in place and DeviceIsWriteable is left as it was.
        If workOfflineDKM411 Then
            ' Assigning an array copies only the reference, so DK124_ConfigBuffer and
            ' MBRdRegBuffByte then share one array and a change through either shows in both. The
            ' 4096-byte buffer from the constructor is dropped. The GUI read below must follow
            ' this assignment.
            DK124_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
        End If
    End Sub
    ''' <summary>
    ''' Searches only the form's direct child controls, not those nested in panels or tabs. With
    ''' duplicate names the last match wins, and with no match the result is Nothing.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim ctrl As Control = Nothing
        For Each tempCtrl As Control In Me.Controls
            If (tempCtrl.Name = CntrlName) Then
                ctrl = tempCtrl
            End If
        Next
        Return ctrl
    End Function
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub
    ''' <summary>
    ''' The boot command is sent only after the user presses OK; Cancel sends nothing. Success is
    ''' judged from MBVariable.UsbBufWrSucces rather than from the value SendBootCommand_124
    ''' returns. On success the USB link is closed and scanning stops, because the device leaves the
    ''' connection to restart in update mode.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim msgStr As String = ""
        msgStr = "  When you press the OK button, the device will re-start the software in update mode."
        msgStr &= " During this process, unable to perform the main functions of the device and the connection will be lost."
        msgStr &= " For the system safety, make sure the device is unplugged to the mains and genset connections."
        msgStr &= " When the software installation process is complete, restart the device."
        msgStr &= " After this process, your device updated and ready to connect with Rainbow Plus software."
        If (MsgBox(msgStr, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok) Then
            SendBootCommand_124()
            If (MBVariable.UsbBufWrSucces) Then
                frmMainConnection.UsbClosing()
                frmMainConnection.TlStrp_Status.Text = "No Connection !"
                Me.TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                ScanModeActive = False
            Else
                Me.TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False without sending when MBVariable reports no connection. Otherwise it clears the
    ''' Modbus variables, sets the register value to 1, and passes 4006 hex to SetMBVars. It then
    ''' builds a single-register write into MBTxBuf from MBVariable's slave address, data address
    ''' and register value, finds the HID device if it is not yet detected, and exchanges reports
    ''' with the byte that was returned.
    ''' </summary>
    Private Function SendBootCommand_124() As Boolean
        Dim blResult As Boolean = True
        Dim UsbBufWr As Byte = 0
        MBVariable.ClrMBVars()                                                  'Init Values
        If (MBVariable.ConnectStatus) Then
            MBVariable.MBRegisterDataVar = 1
            MBVariable.SetMBVars(&H4006S, 1, 1)
            UsbBufWr = MBVariable.MBHandFunction.MBWriteSingleRegister(MBVariable.MBSlvAddrVar, MBVariable.MBDtAddrVar,
                                                                       MBVariable.MBRegisterDataVar, MBVariable.MBTxBuf)
            Try
                If (Not MBVariable.myDeviceDetected) Then MBVariable.myDeviceDetected = MBVariable.FindTheHid()
                If (MBVariable.myDeviceDetected) Then MBVariable.ExchangeInputAndOutputReports(UsbBufWr)
            Catch Ex As Exception
                blResult = False
                MsgBox(Ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                Throw
            End Try
            ' With a packet delay above 0 the method waits, running the message loop every 2 ms,
            ' until TimeOutFlag turns True or AllLoopEnable turns False. With a delay of 0 it
            ' returns at once.
            If (MBVariable.MBUsbPcktDly > 0) Then
                MBVariable.Tmr_TimeOut.Interval = MBVariable.MBUsbPcktDly
                MBVariable.TimeOutFlag = False
                MBVariable.Tmr_TimeOut.Enabled = True
                While (Not MBVariable.TimeOutFlag) And (MBVariable.AllLoopEnable)
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                End While
            End If
        Else
            blResult = False                                                    'USB Is Not Connected
        End If
        Return blResult
    End Function
    ''' <summary>
    ''' Sets the status-bar progress maximum to the number of transfers expected. When sts is False
    ''' the bar is hidden and reset to 0. USB, TCP and serial all use BlckCnt x Cfc, so the defaults
    ''' give a maximum of 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32,
                              Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim RegSzPerUsb As Integer
        Dim PrgBrVal As Integer
        Dim blResult As Boolean = False
        Try                                                                         'Set Visible Statu
            blResult = sts
            If (blResult) Then
                Select Case (MBVariable.ConnectionDataPack.ConnectionType)            'Connection Type Check
                    Case 4                                                          'USB
                        PrgBrVal = BlckCnt * Cfc
                    Case 1                                                          'TCP
                        PrgBrVal = BlckCnt * Cfc
                    Case 2                                                          'SERIAL
                        PrgBrVal = BlckCnt * Cfc
                    Case 3                                                          'Ethernet
                        ' Example with the defaults on a read: 64 x 32 = 2048 and 2048 \ 28 = 73,
                        ' but the remainder is 4, so the maximum becomes (73 + 1) x 1 = 74. If the
                        ' total is 28 or less, or the type is unknown, the maximum stays 0.
                        RegSzPerUsb = RegCnt * BlckCnt
                        If (RdWr = 0) Then
                            ' Reads move 28 bytes per transfer and writes move 26, so RdWr changes
                            ' the transfer count for the same register total.
                            MBVariable.UsbMaxDataSize = 28                          '14 register
                        Else
                            MBVariable.UsbMaxDataSize = 26                          '13 register
                        End If
                        If (RegSzPerUsb > MBVariable.UsbMaxDataSize) Then
                            ' CByte caps the transfer count at 255. A larger count throws, and the
                            ' Catch then leaves the bar's maximum and visibility as they were.
                            PrgBrVal = CByte(RegSzPerUsb \ MBVariable.UsbMaxDataSize) * Cfc
                            If ((RegSzPerUsb Mod MBVariable.UsbMaxDataSize) > 0) Then
                                PrgBrVal = CByte((RegSzPerUsb \ MBVariable.UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select                                                      'End Connection Type Check
                ' The counter and the bar value are reset together, so each operation starts from
                ' an empty bar against its new maximum.
                MBVariable.PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = PrgBrVal                               ' (64Reg x 32Blck)
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch Ex As Exception
            blResult = False
            If (blResult) Then
                MessageBox.Show("frmGlobalMain_124/SetPrgrssBrVal() ->" & vbNewLine & Ex.Message, MBVariable.MsgBxPrgTitleStr,
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables every tab control listed in MainForm_ConfigurationTabs. An empty list
    ''' changes nothing.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each tempTabCtrl As TabControl In MainForm_ConfigurationTabs
            tempTabCtrl.Enabled = state
        Next
    End Sub
#End Region
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case (state)
            ' JustRead leaves only the read buttons enabled, and JustWrite leaves only the write
            ' buttons enabled. ReadAvaible and WriteAvaible change only their own pair.
            Case ReadWriteButtonsState.JustRead
                ' AllDisable runs first so that any button left enabled by an earlier state is
                ' turned off before the chosen pair is enabled.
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
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' A child node names a page: its parent's text picks the tab control and its own text picks
    ''' the page. A top-level node shows its tab control on its first page. When no tab control
    ''' matches the text, nothing is shown or selected.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        If (TrVw_Configuration.SelectedNode.Parent IsNot Nothing) Then
            Dim tb As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If (tb IsNot Nothing) Then
                tb.SelectTab(CheckIfTabPageSelected(tb, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim tb As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If (tb IsNot Nothing) Then
                tb.SelectTab(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the zero-based index of the first page whose caption equals nName, or -1 if no page
    ''' matches.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim Indx As Integer = 0
        For Each tbpage As TabPage In tabCnt.TabPages
            If (tbpage.Text = nName) Then
                Return Indx
            End If
            Indx += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Every control in Pnl_Main is cast with DirectCast to TabControl, so the panel must hold only
    ''' tab controls. The tab control whose name DT_Tables maps to tName becomes the only visible
    ''' one. With no match, visibility is left unchanged and Nothing is returned.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        For Each tbCntrl As Control In Pnl_Main.Controls
            Dim tb As TabControl = DirectCast(tbCntrl, TabControl)
            If (FindTabName_InTableEditor(tb.Name) IsNot Nothing) Then
                If (tName = FindTabName_InTableEditor(tb.Name)) Then
                    For Each tempCntrl As Control In Pnl_Main.Controls
                        Dim tbc As TabControl = DirectCast(tempCntrl, TabControl)
                        tbc.Visible = False
                    Next
                    tb.Visible = True
                    Return tb
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Each DT_Tables row pairs a control name in column 0 with the text that tree nodes are
    ''' compared against in column 1. The first row whose control name matches tName gives the
    ''' result; with no match the result is Nothing.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim rtStr As String = Nothing
        For Each row As System.Data.DataRow In DT_Tables.Rows
            If (row(0) = tName) Then
                Return row(1)
            End If
        Next
        Return rtStr
    End Function
    ''' <summary>
    ''' Only child nodes select a page, by caption; selecting a top-level node changes nothing. The
    ''' loop does not stop at a match, so with duplicate captions the last matching page is
    ''' selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        If (TrVw_Scada.SelectedNode.Parent IsNot Nothing) Then
            For Each tbpage As TabPage In Tab_Scada.TabPages
                If (TrVw_Scada.SelectedNode.Text = tbpage.Text) Then
                    Tab_Scada.SelectedTab = tbpage
                End If
            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        ' Matched by position, so reordering the SCADA pages changes which pages start and stop
        ' the ReadScopeAndTHD job.
        If ((Tab_Scada.SelectedIndex = 2) Or (Tab_Scada.SelectedIndex = 3)) Then
            AddJob(Jobs.ReadScopeAndTHD, 0, True)
        Else
            RemoveJob(Jobs.ReadScopeAndTHD)
        End If
    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tb As TabControl = DirectCast(sender, TabControl)
    End Sub

End Class
End Namespace
