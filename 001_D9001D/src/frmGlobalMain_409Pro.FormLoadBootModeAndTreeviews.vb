' Partial form class for the 409Pro main window: it handles opening and closing the window, the
' boot-mode (firmware update) command, sizing of the status-strip progress bar, the enabled state
' of the read/write buttons, and tree-view navigation. On load the window hands its status-strip
' items to MBVariable, connects, and fills the DT_ tables from DK409Pro.xml. Those tables then
' build the configuration tree and map its node texts to TabControls in Pnl_Main. The boot command
' writes a single register through MBVariable over the HID link and then waits a timed delay while
' pumping messages. Closing the window shows the connection window again.
Imports Microsoft.Win32
Imports System.Windows
Imports System.Reflection
Imports System.Threading
Imports System.Threading.Thread

Imports System.Xml
Imports System.Xml.XPath

Imports System.Data.OleDb

Imports System.IO
Imports System.IO.Path
Imports System.Security.Cryptography

Imports D9001D.GlblConst


Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

#Region "Main Form Events"

    Private Sub frmGlobalMain_409Pro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The form disposes itself first, and only then is the connection window shown again with
        ' its _FormShowEnable flag cleared.
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub

    Private Sub frmGlobalMain_409Pro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

#Region "Global variables initialization"

            ' The form's own PollingTimer is handed to MainControlModule, which then holds a
            ' reference to the same timer instance.
            MainControlModule.PollingTimer = PollingTimer

            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False

            ' MBVariable keeps references to these status-strip items, so members outside this
            ' form can change their text, LEDs and progress directly.
            MBVariable.StateDataReady = TlStrpLbl6_ConSts
            MBVariable.StateLabel = TlStrpLbl1_DataSts

            MBVariable.StateLedRx = TlStrpLbl2_ConSts ' dnot not use TlStrpLbl8
            MBVariable.StateLedTx = TlStrpLbl4_ConSts ' dnot not use TlStrpLbl8

            MBVariable.StateProgress = TlStrpPrgrssBr

#End Region

            ' Steps run in this order: connect, build controls and tree views from the XML, set up
            ' the charts and events table, then load the offline buffer. Any exception ends the
            ' remaining steps without a message, because the Catch block below is empty.
            Remote_Connect()


            InitFormControls()
            Init_ScopeChart()
            Init_HarmonicChart()

            CheckIfScadaPanelSelected()

            Init_EventsTable()

            ' This runs last, after InitFormControls has created the parameter controls that the
            ' offline buffer is copied into.
            WorkOffLineBuffOp()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Offline only: the configuration bytes the connection window read from the .prm file become
    ''' the config buffer, the parameter controls are filled from them, and edits are then allowed.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()
        If workOfflineDKM411 Then
            DK124_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
        End If
    End Sub

    ''' <summary>
    ''' Only the form's top-level Controls collection is searched, not nested containers. If several
    ''' controls share the name, the last one found is returned. If none matches, the result is
    ''' Nothing.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        Dim tmpCntrl As Control = Nothing
        Dim fld As Control
        For Each fld In Me.Controls
            If fld.Name = CntrlName Then

                tmpCntrl = fld

            End If
        Next
        Return tmpCntrl
    End Function

#End Region


#Region "BootMode(Update Firmware) Implementations"

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click

        SetDeviceBootMode()

    End Sub

    ''' <summary>
    ''' The user must confirm the warning with OK, and the device password must unlock (return value
    ''' 1), before the boot command is sent. Cancel or a failed unlock sends nothing.
    ''' </summary>
    Private Sub SetDeviceBootMode()

        Dim BootInfoMsgStr As String = ""

        BootInfoMsgStr = "  When you press the OK button, the device will re-start the software in update mode."
        BootInfoMsgStr += " During this process, unable to perform the main functions of the device and the connection will be lost."
        BootInfoMsgStr += " For the system safety, make sure the device is unplugged to the mains and genset connections."
        BootInfoMsgStr += " When the software installation process is complete, restart the device."
        BootInfoMsgStr += " After this process, your device updated and ready to connect with Rainbow Plus software."

        Dim boot As MsgBoxResult = MsgBox(BootInfoMsgStr, MsgBoxStyle.OkCancel, "Warning!")
        If boot = MsgBoxResult.Ok Then

            If UnLockDevCnfgRdPassWord() = 1 Then

                SendBootCommand_124()
                ' The Boolean that SendBootCommand_124 returns is not used here. Success is judged
                ' only by MBVariable.UsbBufWrSucces.
                If MBVariable.UsbBufWrSucces = True Then

                    ' Once the boot command has been sent, the USB link is closed and scan mode is
                    ' switched off, so nothing else talks to the restarting device.
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ScanModeActive = False

                Else

                    TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"

                End If


            Else

                MsgBox("Password Fail")

            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns False only when MBVariable reports no connection. An exception during the HID
    ''' exchange is shown in a message box and then rethrown, so the False set in the Catch block
    ''' never reaches a caller.
    ''' </summary>
    Private Function SendBootCommand_124() As Boolean

        Dim Xcngok As Boolean = True

        Dim BoolBuf As Byte = 0

        ' The shared Modbus variables are cleared first so that SetMBVars starts from a clean
        ' state for this single write.
        MBVariable.ClrMBVars()
        If MBVariable.ConnectStatus Then


            ' Register &H4006 is written with the value 1, which is held in MBRegisterDataVar.
            MBVariable.MBRegisterDataVar = 1
            MBVariable.SetMBVars(&H4006, 1, 1)

            ' MBWriteSingleRegister builds the request in MBTxBuf and returns a byte. That byte is
            ' passed unchanged to ExchangeInputAndOutputReports.
            BoolBuf = MBVariable.MBHandFunction.MBWriteSingleRegister(MBVariable.MBSlvAddrVar, MBVariable.MBDtAddrVar, MBVariable.MBRegisterDataVar, MBVariable.MBTxBuf)

            Try


                ' The HID device is looked up only if it has not been detected yet. If it is still
                ' not found, no report is exchanged, yet the delay below still runs.
                If Not MBVariable.myDeviceDetected Then
                    MBVariable.myDeviceDetected = MBVariable.FindTheHid()

                End If

                If MBVariable.myDeviceDetected Then
                    MBVariable.ExchangeInputAndOutputReports(BoolBuf)
                End If

            Catch ex As Exception
                Xcngok = False

                MsgBox(ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
                Throw
            End Try


            ' The wait runs only for a positive MBUsbPcktDly, which is used as the timer interval
            ' in milliseconds. The loop ends when TimeOutFlag becomes True or AllLoopEnable
            ' becomes False. It keeps the UI responsive with DoEvents and a 2 ms sleep on each
            ' pass.
            If Not (MBVariable.MBUsbPcktDly <= 0) Then
                MBVariable.Tmr_TimeOut.Interval = MBVariable.MBUsbPcktDly
                MBVariable.TimeOutFlag = False
                MBVariable.Tmr_TimeOut.Enabled = True
                While ((Not MBVariable.TimeOutFlag) And MBVariable.AllLoopEnable)


                    Application.DoEvents()
                    Sleep(2)


                End While
            End If

        Else

            Xcngok = False

        End If


        Return Xcngok

    End Function

    ''' <summary>
    ''' For USB links the maximum counts USB packets: reads carry 28 bytes each and writes 26. With
    ''' RegCnt 14, BlckCnt 4 and a read, NOB is 56, which gives 2 packets and a maximum of 2 * Cfc.
    ''' Serial, TCP/IP and SCADA use BlckCnt * Cfc, so the defaults give 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)

        Dim TmpMaxValu As Integer
        Dim PckCnt, NOB As Integer

        Try

            If sts Then
                ' A connection type not listed here, or a USB transfer that fits in one packet,
                ' leaves TmpMaxValu at its default of 0, so the bar's Maximum becomes 0. For
                ' example, USB with RegCnt 1, BlckCnt 20 and a read gives NOB 20, which does not
                ' exceed 28.
                Select Case MBVariable.ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.SERIAL
                        TmpMaxValu = BlckCnt * Cfc
                    Case ConnectionTypes.TCPIP
                        TmpMaxValu = BlckCnt * Cfc
                    Case ConnectionTypes.SCADA
                        TmpMaxValu = BlckCnt * Cfc
                    Case ConnectionTypes.USB

                        NOB = RegCnt * BlckCnt

                        If RdWr = 0 Then
                            MBVariable.UsbMaxDataSize = 28
                        Else
                            MBVariable.UsbMaxDataSize = 26
                        End If

                        ' The packet count is rounded up. With the defaults and a read, NOB is
                        ' 2048, and 2048 \ 28 = 73 with remainder 4, giving 74 * Cfc. For a write,
                        ' 2048 \ 26 = 78 with remainder 20, giving 79 * Cfc.
                        If NOB > MBVariable.UsbMaxDataSize Then

                            ' CByte raises an overflow once the quotient exceeds 255. The empty
                            ' Catch below then swallows it, and the bar is left unchanged.
                            PckCnt = CByte(NOB \ MBVariable.UsbMaxDataSize)

                            TmpMaxValu = PckCnt * Cfc

                            If (NOB Mod MBVariable.UsbMaxDataSize > 0) Then
                                TmpMaxValu = (CByte((NOB \ MBVariable.UsbMaxDataSize) + 1) * Cfc)
                            End If
                        End If
                End Select
                ' The shared counter is reset together with the bar, so a new transfer starts
                ' counting from zero.
                MBVariable.PrgrsBarCnt = 0

                TlStrpPrgrssBr.Maximum = TmpMaxValu
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True

            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Enables or disables each TabControl listed in MainForm_ConfigurationTabs, all at once.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        Dim tmp_TabControls As TabControl
        For Each tmp_TabControls In MainForm_ConfigurationTabs
            tmp_TabControls.Enabled = state
        Next
    End Sub

#Region "Read/Write From/To Device"

    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub
    ''' <summary>
    ''' JustRead and JustWrite first call AllDisable and then re-enable only their own side.
    ''' AllDisable never touches Btn_ReadDataLogFromDevice or Btn_ReadEventLogFromDevice, so those
    ''' two keep their state.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state

            Case ReadWriteButtonsState.JustRead
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True

            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_WriteEventsToFile.Enabled = True
                Btn_WriteDataLogToFile.Enabled = True

            ' ReadAvaible, WriteAvaible and AllAvaible only switch buttons on, and anything
            ' already enabled stays enabled. AllAvaible leaves Btn_WriteEventsToFile and
            ' Btn_ReadEventLogFromDevice as they were.
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
                Btn_ReadEventLogFromDevice.Enabled = True

            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True

            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                Btn_ReadDataLogFromDevice.Enabled = True
                Btn_WriteDataLogToFile.Enabled = True

            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                Btn_WriteEventsToFile.Enabled = False
                Btn_WriteDataLogToFile.Enabled = False
        End Select
    End Sub


#End Region

#Region "Configuration Trv_Select Functions"

    ''' <summary>
    ''' A child node's parent text picks the TabControl, and the child's own text picks the page
    ''' within it. A root node shows its TabControl at page 0. CheckIfTabIsVisible also hides every
    ''' other TabControl in Pnl_Main as a side effect.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect

        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tmpTabC As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If Not (tmpTabC Is Nothing) Then tmpTabC.SelectTab(CheckIfTabPageSelected(tmpTabC, TrVw_Configuration.SelectedNode.Text))

        Else
            Dim tmpTabC As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If Not (tmpTabC Is Nothing) Then tmpTabC.SelectTab(0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose Text equals nName, or -1 if none does.
    ''' For pages "A", "B", "C" and nName "C", the result is 2.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer

        Dim CountIndex As Integer = 0

        For Each crtl As TabPage In tabCnt.TabPages

            If crtl.Text = nName Then
                Return CountIndex
            End If
            CountIndex += 1
        Next

        Return -1

    End Function

    ''' <summary>
    ''' Every child of Pnl_Main is expected to be a TabControl, because both For Each loops cast
    ''' each child to that type. A control is matched when its TableEditor display text equals
    ''' tName. If nothing matches, visibility is untouched and Nothing is returned.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        Dim Cnrl As TabControl
        For Each Cnrl In Pnl_Main.Controls
            If FindTabName_InTableEditor(Cnrl.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(Cnrl.Name) Then

                    ' if was found , then make all other tabs invisible
                    For Each tmpForm As TabControl In Pnl_Main.Controls
                        tmpForm.Visible = False
                    Next
                    Cnrl.Visible = True
                    Return Cnrl
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' DT_Tables maps control names in column 0 to the display text in column 1, which the tree
    ''' nodes show. The first matching row wins, and Nothing is returned when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String

        Dim tmp As String = Nothing
        For Each nRow As DataRow In DT_Tables.Rows
            If (nRow(0) = tName) Then Return nRow(1)
        Next
        Return tmp

    End Function

#End Region

#Region "TreeView Scada Trv_Select Functions"

        Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect

            ' Root nodes are ignored. For a child node, each page whose Text equals the node text
            ' is selected in turn, so if several pages share a name, the last one stays selected.
            If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then

                For Each ctrl As TabPage In Tab_Scada.TabPages

                    If TrVw_Scada.SelectedNode.Text = ctrl.Text Then
                        Tab_Scada.SelectedTab = ctrl
                    End If
                Next
            End If
        End Sub

#Region "Configuration Sub Tree Index Changed Function"

        Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged

            ' Job 2 is added only while the Harmonics or Scope page is shown, and removed for any
            ' other page.
            If Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope" Then
                AddJob(2, 0, True)

            Else
                RemoveJob(2)
            End If
        End Sub

#End Region


#End Region


#Region "Structural Sub/Functions"

    Private Sub ConfigurationTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedIndexChanged


        ' The sender is cast to TabControl, and nothing else is done with it.
        Dim tmp As TabControl = DirectCast(sender, TabControl)


    End Sub

    ' */*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/
    ' *                                                                                                 *
    ' *                                    INITIALIZITATION SECTION                         *
    ' *                                                                                                 *
    ' */*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/*/
    Private Sub InitFormControls()

        ' Add Controls to foms
        LoadDeviceFilesForForms()

        ' set counters masks , selects and value ranges
        AddTabControls()

        ' load treviews (scada + configuration)
        LoadTreeviews()

    End Sub
    Private Sub LoadDeviceFilesForForms()
        Try
            ' load datasets from xml file to edit the treeviews
            Dim DevicePath As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location)
            ' The layout file is looked up in DeviceFiles beside the executable. A read failure is
            ' shown, and the DT_ tables keep their earlier contents.
            Dim xmlFile As String = DevicePath & "\DeviceFiles\DK409Pro.xml"
            DT_Config.ReadXml(xmlFile)

            ' DataSet.Tables returns Nothing for a table name the file lacks, so a missing section
            ' leaves the matching DT_ field Nothing.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub LoadTreeviews()

        ' If the TableEditor table is missing, the configuration tree is not loaded and stays as
        ' it was.
        If DT_Config.Tables("TableEditor") IsNot Nothing Then

            ' load TREEVIEW For Configuration
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))

        End If
    End Sub


#End Region

#Region "Structural Var"

#End Region

End Class
End Namespace
