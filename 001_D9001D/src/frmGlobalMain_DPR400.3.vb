' Drives the DPR400 main window: it builds the configuration tabs and tree view from an XML device
' file, links the status bar to the shared MBVariable state, and sends Modbus-style register
' commands for restart, boot mode and matrix reading. Load runs a fixed chain: settings, remote
' connection, input/output counts, form controls built from XML, matrix table and events, and then
' the offline values. The tree views and tab controls stay in step through DT_Tables, which maps
' each tab control's name (column 0) to its display text (column 1). Device commands pause the
' Tmr_Scada polling timer while they run and restore it afterwards, except when the form closes
' after a restart.
Imports System.Runtime.InteropServices
Imports System.IO

Imports System.Data.SqlClient
Imports System.Reflection

Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab

Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Constractors"
    'Status Bar Control
    Private WithEvents PollingTimer As New System.Windows.Forms.Timer

#End Region

#Region "Main form Events"

    ''' <summary>
    ''' Polling is stopped and the job list cleared before the form is disposed, so no timer tick or
    ''' queued job can run against a disposed form. The connection form is then shown again.
    ''' </summary>
    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Tmr_Scada.Enabled = False
        JobList.Clear()
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    ''' <summary>
    ''' The order matters: the status controls must be assigned to MBVariable before any device
    ''' traffic runs, and InitFormControls compares group boxes with MBVariable.inputCount and
    ''' outputCount. Those counts must therefore be set before the tab pages are built.
    ''' </summary>
    Private Sub frmGlobalMain_OG0201_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Modulle Control Call Back Funtions
        MainControlModule.PollingTimer = Me.PollingTimer

        ' These two menu entries are always hidden on this form, whatever the settings say.
        UploadLogoToolStripMenuItem.Visible = False
        LanguageMangmentToolStripMenuItem.Visible = False



        'Polling Control For Communication of Event Lists
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        ' MBVariable keeps references to these status-bar items, so code outside this form can
        ' update the data state, the Rx/Tx indicators and the progress bar.
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr

        'Init and load/update .settings Forms and Devices
        Me.InitUsrSettings()

        'Remote Connection
        Remote_Connect()

        'XML Layout Design and Creation.
        Me.ReadInputOutputCount()
        Me.InitFormControls()
        Me.createMatrixTableColumnsAndRows()
        Me.CheckIfScadaPanelSelected()
        Me.resizeInputOutputlabelGroupBoxes()
        Me.Init_EventsTable()
        Me.getTrfRatio()

        'Auto Working Offline.
        Me.WorkOffLineSetValuesOp()

        ' Matrix cells start red. This is set after WorkOffLineSetValuesOp, so it also applies to
        ' cells filled from an offline file.
        DataGrid_Matix.DefaultCellStyle.ForeColor = Color.Red

        'Control In Read Wrıte To/From Device for offline Mode.
        ' Writing to file stays enabled offline, where WorkOffLineSetValuesOp enabled it.
        Me.Btn_RdFrmDev.Enabled = True
        ' Write-to-device starts disabled both online and offline. Reading from device or file is
        ' always offered first.
        Me.Btn_RdFrmFile.Enabled = True
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToFile.Enabled = MBVariable.workOfflineDKM411

        'Event Menu Enable Disable Settings
        Me.Btn_ReadEventLogFromDevice.Enabled = True
        ' Saving events to file stays off until an event log has been read.
        Me.Btn_WriteEventsToFile.Enabled = False


    End Sub

    ''' <summary>
    ''' Ticks the Enable or Disable menu item to match the stored password setting. Config mode is
    ''' the opposite of the password flag: when the password is on, CnfgModeEnable is False. Any
    ''' exception is swallowed, which leaves the menu state unchanged.
    ''' </summary>
    Private Sub InitUsrSettings()
        Try

            If My.Settings.UsrSt_PassEnb = True Then
                Me.EnableTlStrpMnItm.Checked = True
                Me.DisableTlStrpMnItm.Checked = False
                Me.CnfgModeEnable = False
            Else
                Me.EnableTlStrpMnItm.Checked = False
                Me.DisableTlStrpMnItm.Checked = True
                Me.CnfgModeEnable = True
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs only online and only after the password unlock returns 1. It rebuilds
    ''' MBVariable.IEC104ProtectionRowsEnableDisableTable as a string of '0'/'1' characters, one per
    ''' bit.
    ''' </summary>
    Private Sub getMatrixEnableDisableTable()
        If Not MBVariable.workOfflineDKM411 Then
            Dim result As Integer = Me.UnLockDevCnfgRdPassWord()
            If result = 1 Then

                'Reset Registers
                Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)

                'Set the variables
                MBVariable.SetMBVars(5056, 16, 1)

                ' The flag is cleared before the read. A failed read leaves it False and also
                ' leaves the previous bit string empty.
                Me.ReadSequenceSuccesfullyDone = False

                'Execute the command 
                result = MBVariable.Glb_ReadHoldingRegister()

                If result = 1 Then
                    Dim tmpString As String = ""
                    Dim tmpString2 As String = ""
                    ' The string is emptied before the loop, so a failed read would leave it empty
                    ' instead of stale. Here it is only reached after a successful read.
                    MBVariable.IEC104ProtectionRowsEnableDisableTable = "" 'empty rows table

                    ' Four 32-bit words come from buffer indices 0–7. Each pair is low word at the
                    ' even index and high word at the odd index.
                    Dim regNmbr As Int16 = 0
                    While regNmbr <= 3
                        ' Example: buffer(0)=5 and buffer(1)=0 give the value 5; buffer(0)=0 and
                        ' buffer(1)=1 give 65536 (bit 16 set).
                        MBVariable.Uint32ArrMatrixEnableDisableTable(regNmbr) = (CType(MBVariable.MBRdRegBuf((regNmbr * 2) + 1), UInt32) << 16) Or
                                             (CType(MBVariable.MBRdRegBuf(regNmbr * 2), UInt32))
                        ' The value is widened to Long before formatting so that bit 31 formats as
                        ' an unsigned digit. PadLeft gives exactly 32 characters, so the final
                        ' string is always 128 characters long.
                        tmpString = Convert.ToString(CLng(MBVariable.Uint32ArrMatrixEnableDisableTable(regNmbr)), 2).PadLeft(32, "0"c)
                        'cozum Reverse da olUUOR 
                        Dim myArr As Char() = tmpString.ToCharArray()
                        ' After the reversal, character i holds bit i. For the value 5, the string
                        ' starts "101" and the rest are '0', so bits 0 and 2 can be indexed by
                        ' their bit number.
                        Array.Reverse(myArr)
                        tmpString2 = New String(myArr)
                        MBVariable.IEC104ProtectionRowsEnableDisableTable += tmpString2
                        regNmbr += 1
                    End While
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Offline only: converts the on-screen parameters to the byte buffer and marks the device as
    ''' writeable, so a write path can use the buffer without a device read.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If MBVariable.workOfflineDKM411 Then
            Me.ConvertParametersToByte()
            Me.DeviceIsWriteable = True
        End If

    End Sub

    ''' <summary>
    ''' Offline only. The GUI is filled from values already loaded, with no device traffic, and
    ''' saving to a file is allowed.
    ''' </summary>
    Private Sub WorkOffLineSetValuesOp()
        If MBVariable.workOfflineDKM411 Then

            ' The device-ID label is set first, from PrmTypInfo(0), before that array is copied.
            Me.getDeviceTypeWhenOffline()
            ' The offline open read the file's type words into PrmTypInfo; Save To File writes
            ' DevTypInfo, as Read From File fills it.
            Array.Copy(MBVariable.PrmTypInfo, MBVariable.DevTypInfo, 3)
            ' Read all parameters
            Me.UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
            ' SetProcGUIComp, SetIEC104 and the matrix conversion run after the general parameters
            ' are read into the GUI, so they see the loaded values.
            Me.SetProcGUIComp()
            Me.SetIEC104()
            Me.ConvertMatrixParametersToIntForFile()
            Me.Btn_WrToFile.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' Only the type codes 54272 and 54273 give the name "DPR400". Any other code leaves the label
    ''' as "Device ID : " with nothing after it.
    ''' </summary>
    Private Sub getDeviceTypeWhenOffline()
        Dim RdDevIDTmp_String As String = "" 'Device ID
        If MBVariable.PrmTypInfo(0) = 54272 Or MBVariable.PrmTypInfo(0) = 54273 Then
            RdDevIDTmp_String = "DPR400"
        End If

        Me.TlStrpLbl1_DeviceID.Text = "Device ID : " + RdDevIDTmp_String
    End Sub
    ''' <summary>
    ''' Searches only the form's direct child controls, not nested ones. If several share the name,
    ''' the last match is returned; if none match, Nothing is returned.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control

        Dim ctrl As Control = Nothing
        For Each control As Control In Me.Controls
            If control.Name = CntrlName Then
                ctrl = control
            End If
        Next

        Return ctrl
    End Function


    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is wired up elsewhere. The test
    ''' dialog is modal and is disposed once it closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        'Protection Simulation ---------------------------------------
        Dim Tst As New Test_Debug
        Tst.ShowDialog()
        Tst.Dispose()


    End Sub

    ''' <summary>
    ''' Returning early through Close skips the restore at the end on purpose, because the form is
    ''' shutting down.
    ''' </summary>
    Private Sub RestartDeviceToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestartDeviceToolStripMenuItem.Click
        ' SCADA polling is paused during the prompt and the command. It is restored on every path
        ' except after Close.
        Dim PollingState As Boolean = Me.Tmr_Scada.Enabled
        Me.Tmr_Scada.Enabled = False

        Dim RestartingWrngMsg As String = ""
        RestartingWrngMsg = "When you press the OK button, the device will re-start."
        If MsgBox(RestartingWrngMsg, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            ' The restart register is written only after the password unlock returns 1.
            If Me.UnLockDevCnfgRdPassWord() = 1 Then
                If SendRestartCommand() Then
                    ' A True result only means a connection existed when the register was written.
                    ' After that the USB link is closed, and the form is closed because the device
                    ' is going away.
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    ScanModeActive = False
                    Close()
                    Exit Sub
                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the re-start command !"
                End If
            Else
                MsgBox("Fail")
                ' On a failed unlock the timer state is also restored further down, so both paths
                ' end with the same polling state.
                Me.Tmr_Scada.Enabled = PollingState
            End If
        End If
        Me.Tmr_Scada.Enabled = PollingState

    End Sub

    ''' <summary>
    ''' The menu handler just calls SetDeviceBootMode, which does the confirm, unlock and send.
    ''' </summary>
    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    ''' <summary>
    ''' Unlike a restart, this leaves the form open after the boot command. The polling timer is
    ''' restored on every path, including success.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim TimerEnabled As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        Dim stpWrngMsg As String = ""
        stpWrngMsg = "  When you press the OK button, the device will re-start the software in update mode."
        stpWrngMsg += " During this process, unable to perform the main functions of the device and the connection will be lost."
        stpWrngMsg += " For the system safety, make sure the device is unplugged to the mains and genset connections."
        stpWrngMsg += " When the software installation process is complete, restart the device."
        stpWrngMsg += " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(stpWrngMsg, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            If Me.UnLockDevCnfgRdPassWord() = 1 Then

                ' Success is judged from MBVariable.UsbBufWrSucces, which the USB exchange sets,
                ' and not from this function's return value.
                Me.SendBootCommand_411()
                If MBVariable.UsbBufWrSucces = True Then
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    Me.TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ScanModeActive = False
                Else
                    Me.TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"
                End If
            Else
                MsgBox("Password Fail")
            End If
        End If

        Tmr_Scada.Enabled = TimerEnabled
    End Sub

    ''' <summary>
    ''' Writes the value 1 to register 16390 over USB HID. It returns False only when there is no
    ''' connection; an exception during the exchange is shown to the user and then rethrown to the
    ''' caller.
    ''' </summary>
    Private Function SendBootCommand_411() As Boolean
        Dim ExecutingResult As Boolean = True
        Dim ExecOK As Byte = 0
        Call MBVariable.ClrMBVars()
        If MBVariable.ConnectStatus = True Then
            MBVariable.MBRegisterDataVar = 1 'Update Mode Registerı
            MBVariable.SetMBVars(16390, 1, 1)

            ' This call only builds the request frame into MBVariable.MBTxBuf; the HID exchange
            ' below sends it.
            ExecOK = MBVariable.MBHandFunction.MBWriteSingleRegister(MBVariable.MBSlvAddrVar, MBVariable.MBDtAddrVar, MBVariable.MBRegisterDataVar, MBVariable.MBTxBuf)

            Try
                ' If no HID device has been detected yet, it is searched for once here. When none
                ' is found, the exchange is skipped.
                If MBVariable.myDeviceDetected = False Then
                    MBVariable.myDeviceDetected = MBVariable.FindTheHid()
                End If

                If MBVariable.myDeviceDetected = True Then
                    MBVariable.ExchangeInputAndOutputReports(ExecOK)
                End If
            Catch ex As Exception
                ExecutingResult = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                Throw
            End Try

            ' Waits for the packet delay. The loop ends when Tmr_TimeOut sets TimeOutFlag or when
            ' AllLoopEnable is cleared elsewhere. DoEvents keeps the UI and the timer tick
            ' running, and the 2 ms sleep limits CPU load.
            If MBVariable.MBUsbPcktDly > 0 Then
                MBVariable.Tmr_TimeOut.Interval = MBVariable.MBUsbPcktDly
                MBVariable.TimeOutFlag = False
                MBVariable.Tmr_TimeOut.Enabled = True
                While MBVariable.TimeOutFlag = False And MBVariable.AllLoopEnable = True
                    'Speed for CPU Load. 
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                End While
            End If
        Else
            ExecutingResult = False
        End If
        Return ExecutingResult
    End Function

    ''' <summary>
    ''' Writes 9876 to register 16398 through the shared write routine. The result is True whenever
    ''' a connection exists, whatever ExecOK returns.
    ''' </summary>
    Private Function SendRestartCommand() As Boolean
        Dim ExecutingResult As Boolean = True
        Dim ExecOK As Byte = 0
        Call MBVariable.ClrMBVars()
        If MBVariable.ConnectStatus = True Then
            MBVariable.MBRegisterDataVar = 9876 'Restart Cmmntı
            MBVariable.SetMBVars(16398, 1, 1)
            ExecOK = MBVariable.Glb_WriteSingleRegister()

            ExecutingResult = True
        Else
            ExecutingResult = False
        End If
        Return ExecutingResult
    End Function


#End Region

    ''' <summary>
    ''' Sets the progress bar maximum to the expected number of transfer packets. Connection types
    ''' 1, 2 and 4 count one step per block times Cfc. Any other type leaves the maximum at 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Try
            If sts Then
                'First Calculate the byte count as data to be sent
                Dim ByteCount As Integer
                Select Case MBVariable.ConnectionDataPack.ConnectionType
                    Case 4
                        ByteCount = BlckCnt * Cfc
                    Case 1
                        ByteCount = BlckCnt * Cfc
                    Case 2
                        ByteCount = BlckCnt * Cfc
                    Case 3
                        ' USB (type 3) counts registers and splits them into packets of 28 (write)
                        ' or 26 (read). Example with the defaults: 64×32 = 2048 registers; 2048 \
                        ' 28 = 73 with remainder 4, so 74 packets × Cfc 1 = 74.
                        Dim RegCount As Integer = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            MBVariable.UsbMaxDataSize = 28 ' wr 14
                        Else
                            MBVariable.UsbMaxDataSize = 26 ' rd 13
                        End If

                        ' When the register count fits in one packet, ByteCount stays 0, so the
                        ' bar has maximum 0. Packet counts are converted to Byte, so they must
                        ' stay within 0–255.
                        If RegCount > MBVariable.UsbMaxDataSize Then
                            ByteCount = CType(RegCount \ MBVariable.UsbMaxDataSize, Byte) * Cfc
                            If (RegCount Mod MBVariable.UsbMaxDataSize) > 0 Then
                                ByteCount = CType((RegCount \ MBVariable.UsbMaxDataSize) + 1, Byte) * Cfc
                            End If
                        End If
                End Select

                ' The shared counter is reset together with the bar, so external progress updates
                ' start from zero.
                MBVariable.PrgrsBarCnt = 0
                Me.TlStrpPrgrssBr.Maximum = ByteCount
                Me.TlStrpPrgrssBr.Value = 0
                Me.TlStrpPrgrssBr.Visible = True

            Else
                Me.TlStrpPrgrssBr.Visible = False
                Me.TlStrpPrgrssBr.Value = 0
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_OG0201/SetPrgrssBrVal() ->" + ControlChars.CrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Enables or disables every tab control in MainForm_ConfigurationTabs together.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)

        Dim tbCntrl As TabControl
        For Each tbCntrl In MainForm_ConfigurationTabs
            tbCntrl.Enabled = state
        Next

    End Sub

#Region "Read - Write Procedure"

    ''' <summary>
    ''' Delegates to ReadFromDevice.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        Me.ReadFromDevice()

    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        Me.WriteToDevice()
    End Sub

    ''' <summary>
    ''' JustRead and JustWrite first disable everything through a recursive AllDisable call and then
    ''' enable their pair. The *Avaible cases only switch buttons on and leave the rest as they
    ''' were.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Me.Btn_RdFrmDev.Enabled = True
                Me.Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Me.Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Me.Btn_WrToDev.Enabled = True
                Me.Btn_WrToFile.Enabled = True
                ' The RTC set button follows the write buttons: it is enabled wherever writing is,
                ' and disabled only by AllDisable.
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.ReadAvaible
                Me.Btn_RdFrmDev.Enabled = True
                Me.Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Me.Btn_WrToDev.Enabled = True
                Me.Btn_WrToFile.Enabled = True

                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllAvaible
                Me.Btn_RdFrmDev.Enabled = True
                Me.Btn_RdFrmFile.Enabled = True
                Me.Btn_WrToDev.Enabled = True
                Me.Btn_WrToFile.Enabled = True

                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllDisable
                Me.Btn_RdFrmDev.Enabled = False
                Me.Btn_RdFrmFile.Enabled = False
                Me.Btn_WrToDev.Enabled = False
                Me.Btn_WrToFile.Enabled = False
                FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End Select
    End Sub

#End Region

#Region "Tree View Functions"
    ''' <summary>
    ''' A child node selects a page: the parent text names the tab control and the child text names
    ''' the page inside it. A root node shows its tab control at page 0.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tbCntrl As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If tbCntrl IsNot Nothing Then
                ' CheckIfTabPageSelected returns -1 when no page text matches the node text.
                tbCntrl.SelectTab(Me.CheckIfTabPageSelected(tbCntrl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim tbCntrl As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If tbCntrl IsNot Nothing Then
                tbCntrl.SelectTab(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose text equals nName, or -1 if none does.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim tbPageCnt = 0
        Dim tbPage As TabPage
        For Each tbPage In tabCnt.TabPages
            If tbPage.Text = nName Then
                Return tbPageCnt
            End If
            tbPageCnt += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Besides finding the control, this hides every tab control in Pnl_Main and shows only the
    ''' match. Selecting a tree node therefore switches the visible panel. The For Each cast relies
    ''' on Pnl_Main holding only TabControls, which AddTabControls ensures.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        ' Tab controls are named from DT_Tables column 0, and their display text is looked up
        ' through column 1.
        For Each tbCntrl As TabControl In Me.Pnl_Main.Controls
            If Me.FindTabName_InTableEditor(tbCntrl.Name) IsNot Nothing Then
                If tName = Me.FindTabName_InTableEditor(tbCntrl.Name) Then
                    For Each tbCntrl2 As TabControl In Me.Pnl_Main.Controls
                        tbCntrl2.Visible = False
                    Next
                    tbCntrl.Visible = True
                    Return tbCntrl
                End If
            End If
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Returns column 1 of the first DT_Tables row whose column 0 equals tName, or Nothing when no
    ''' row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim TableName As String = Nothing
        For Each dRow As DataRow In DT_Tables.Rows
            If dRow(0) = tName Then
                Return dRow(1)
            End If
        Next
        Return TableName
    End Function


#End Region

#Region "Scada Interface Events"

    ''' <summary>
    ''' Only child nodes switch pages. If several pages share the node's text, the last match stays
    ''' selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        If Me.TrVw_Scada.SelectedNode.Parent IsNot Nothing Then

            For Each TabPg As TabPage In Me.Tab_Scada.TabPages

                If Me.TrVw_Scada.SelectedNode.Text = TabPg.Text Then
                    Me.Tab_Scada.SelectedTab = TabPg
                End If


            Next
        End If
    End Sub
    ''' <summary>
    ''' Job 2 is queued only while the Harmonics or Scope page is shown, and removed when any other
    ''' page is chosen.
    ''' </summary>
    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged

        If Me.Tab_Scada.TabPages(Me.Tab_Scada.SelectedIndex).Text = "Harmonics" Or Me.Tab_Scada.TabPages(Me.Tab_Scada.SelectedIndex).Text = "Scope" Then
            Me.AddJob(2, 0, True)
        Else
            Me.RemoveJob(2)
        End If


    End Sub

#End Region

#Region "Configuration Tabs"
    Private Sub ConfigurationTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        Dim ClickedTab As TabControl = sender

    End Sub

#End Region

#Region "Dummy Map Generation"


    ''' <summary>
    ''' The XML tables must load first: AddTabControls and LoadTreeviews both read them.
    ''' </summary>
    Private Sub InitFormControls()
        Me.LoadDeviceFilesForForms()
        Me.AddTabControls()
        Me.LoadTreeviews()
    End Sub

    ''' <summary>
    ''' Reads DeviceFiles\DK0201.xml from the executable's folder into DT_Config. If the read fails,
    ''' an error box is shown and the three table fields stay as they were, which lets
    ''' AddTabControls exit early when they are Nothing.
    ''' </summary>
    Private Sub LoadDeviceFilesForForms()

        Try

            Dim appPath As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
            Dim FileName As String
            FileName = "DeviceFiles\DK0201.xml"

            Dim XML_FilePath As String

            XML_FilePath = appPath + "\" + FileName

            DT_Config.ReadXml(XML_FilePath)

            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As Exception
            MessageBox.Show("frmGlobalMain_OG0201/LoadDeviceFilesForForms()" + ControlChars.CrLf + ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


    ''' <summary>
    ''' With no TableEditor table, the tree is left untouched instead of cleared.
    ''' </summary>
    Private Sub LoadTreeviews()
        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        End If
    End Sub

    ''' <summary>
    ''' Row layout: column 1 is the parent text, column 2 the child count and column 3 a comma list
    ''' of child texts. The count must not exceed the number of names in the list.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                Dim parentNode As New TreeNode
                Dim ChildNodetext As String() = dr(3).ToString().Split(New Char() {","c})
                parentNode.Text = dr(1)
                For i As Integer = 0 To dr(2) - 1
                    Dim childNode As New TreeNode
                    childNode.Text = ChildNodetext(i)
                    parentNode.Nodes.Add(childNode)
                Next
                TrVw_Configuration.Nodes.Add(parentNode)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds one hidden, fill-docked tab control per DT_Tables row, with page names taken from
    ''' column 3 and the page count from column 2.
    ''' </summary>
    Private Sub AddTabControls()
        Me.Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()
        ' Pnl_Main and ParameterControlsList are already cleared at this point, so a missing table
        ' leaves an empty panel.
        If DT_Tables Is Nothing OrElse DT_GroupBoxes Is Nothing OrElse DT_ParameterControls Is Nothing Then Exit Sub
        Dim dRow As DataRow = DT_Tables.NewRow

        For i As Integer = 0 To DT_Tables.Rows.Count - 1

            Dim ctrlTabControl As New TabControl
            dRow = DT_Tables.Rows(i)
            ctrlTabControl.Name = dRow(0)
            ctrlTabControl.Dock = DockStyle.Fill
            ctrlTabControl.Visible = False

            Dim tbpagetext As String() = dRow(3).ToString().Split(New Char() {","c})
            For j As Integer = 0 To dRow(2) - 1
                Dim page As New TabPage
                page.BackColor = Color.White
                page.AutoScroll = True
                page.Text = tbpagetext(j)
                ctrlTabControl.TabPages.Add(page)
            Next

            ' Rows with zero pages create no tab control, so they never show up in Pnl_Main.
            If dRow(2) > 0 Then
                Me.AddExistingGroupBoxesToTabControl(ctrlTabControl)
                Me.Pnl_Main.Controls.Add(ctrlTabControl)
            End If
        Next

        ' Only the first tab control added is made visible; the others stay hidden until a tree
        ' node selects them.
        For Each tbCntrl As TabControl In Me.Pnl_Main.Controls
            tbCntrl.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' DT_GroupBoxes layout: column 0 is the name, 1 the owning tab control, 2 the page index, 3–6
    ''' the left, top, width and height, and 7 the caption. Parameter controls are added to each box
    ''' before the box is placed on its page.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)

        For Each dRow As DataRow In DT_GroupBoxes.Rows
            If dRow(1) = tbPage.Name.ToString Then
                ' InStr returning 1 means the caption starts with the text. Input and output boxes
                ' appear only up to the device's reported counts; all other boxes are always
                ' added.
                If InStr(CType(dRow(7), String), "Input Parameters") = 1 Then
                    ' The number starts at character 17, one past the 16-character prefix.
                    ' Example: "Input Parameters 3" gives 3, so the box appears only if
                    ' MBVariable.inputCount is at least 3.
                    Dim InputCount As Integer = dRow(7).ToString.Substring(17, dRow(7).ToString.Length - 17)
                    If InputCount <= MBVariable.inputCount Then
                        Dim grpInput As New GroupBox
                        grpInput.Name = dRow(0)
                        grpInput.Text = dRow(7)
                        grpInput.Width = dRow(5)
                        grpInput.Height = dRow(6)
                        grpInput.Left = dRow(3)
                        grpInput.Top = dRow(4)
                        grpInput.BackColor = Color.White
                        grpInput.Visible = True
                        Me.AddExistingParameterControlsToTabControl(grpInput)
                        tbPage.TabPages(CInt(dRow(2))).Controls.Add(grpInput)
                    End If
                ElseIf InStr(CType(dRow(7), String), "Output Parameters") = 1 Then
                    ' Output boxes use the same rule with MBVariable.outputCount.
                    Dim OutputCount As Integer = dRow(7).ToString.Substring(17, dRow(7).ToString.Length - 17)
                    If OutputCount <= MBVariable.outputCount Then
                        Dim grpOutput As New GroupBox
                        grpOutput.Name = dRow(0)
                        grpOutput.Text = dRow(7)
                        grpOutput.Width = dRow(5)
                        grpOutput.Height = dRow(6)
                        grpOutput.Left = dRow(3)
                        grpOutput.Top = dRow(4)
                        grpOutput.BackColor = Color.White
                        grpOutput.Visible = True
                        Me.AddExistingParameterControlsToTabControl(grpOutput)
                        tbPage.TabPages(CInt(dRow(2))).Controls.Add(grpOutput)
                    End If
                Else
                    Dim grpOther As New GroupBox
                    grpOther.Name = dRow(0)
                    grpOther.Text = dRow(7)
                    grpOther.Width = dRow(5)
                    grpOther.Height = dRow(6)
                    grpOther.Left = dRow(3)
                    grpOther.Top = dRow(4)
                    grpOther.BackColor = Color.White
                    grpOther.Visible = True
                    Me.AddExistingParameterControlsToTabControl(grpOther)
                    tbPage.TabPages(CInt(dRow(2))).Controls.Add(grpOther)
                End If
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
