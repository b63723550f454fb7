' Builds and drives the main device form. On load it publishes the status-strip labels and polling
' timer to shared state, prepares the panel buttons and LED images, and connects to the device. It
' then builds the configuration interface from the D620.xml device file, with one TabControl per
' TableEditor row, holding group boxes and numeric parameter controls, plus a tree view of the
' same rows. Selecting a tree node shows the matching TabControl and page by looking up display
' names in the TableEditor table. LoadDeviceFilesForForms must fill DT_Tables, DT_GroupBoxes and
' DT_ParameterControls before AddTabControls and LoadTreeviews read them.
Imports System.IO
Imports System.Threading
Imports System.Reflection

Namespace D9001D
Partial Public Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

#Region "Var defines"

    Private WithEvents DelayTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
    ''' <summary>
    ''' The Load handler hands this timer to MainControlModule, so code there works on this form's
    ''' instance.
    ''' </summary>
    Private WithEvents PollingTimer As System.Windows.Forms.Timer = New System.Windows.Forms.Timer
#End Region


    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed before the connection form is shown again, and that form's
        ' _FormShowEnable flag is then cleared.
        Me.Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False
    End Sub

    Private Sub frmGlobalMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Must run before any call that uses MainControlModule.PollingTimer, because until
            ' then that reference is not this form's timer.
            MainControlModule.PollingTimer = Me.PollingTimer
            LanguageMangmentToolStripMenuItem.Visible = False
            UploadLogoToolStripMenuItem.Visible = False
            'Set states
            StateDataReady = TlStrpLbl6_ConSts
            ' The status-strip labels are published through shared state fields, so code outside
            ' this form can update the data, LED and progress indicators without a reference to
            ' the form.
            StateLabel = TlStrpLbl1_DataSts
            StateLedRx = TlStrpLbl2_ConSts
            StateLedTx = TlStrpLbl4_ConSts
            StateProgress = TlStrpPrgrssBr

            'Initialize panel buttons
            InitPnlButton()
            'Init program state LEDs.
            InitProgStsLed()

            'Search and auto connect
            Remote_Connect()
            'Load control interface
            InitFormControls()
            ' InitFormControls runs before WorkOffLineBuffOp, so the parameter controls built from
            ' the device file already exist when the offline buffer is loaded.
            CheckIfScadaPanelSelected()

            WorkOffLineBuffOp()

        Catch ex As Exception
            ' When EXCEPTION_MSG_PERMISSION is False, a failure anywhere in the startup sequence
            ' is swallowed and the remaining steps after the failing call are skipped.
            If (EXCEPTION_MSG_PERMISSION) Then
                MessageBox.Show("frmGlobalMain_411/frmGlobalMain_411_Load()" + ControlChars.NewLine + ex.Message, _
                                MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
            End If
        End Try

    End Sub


    Private Sub InitPnlButton()
        Try
            ' Each image property is an array of bitmaps; SetPnlButtonPro shows only element 0 as
            ' the button's resting image.
            MyBtnImg = New DevBtnImg
            SetPnlButtonPro(Btn_Pnl_Down, MyBtnImg.DownBtnImg)
            SetPnlButtonPro(Btn_Pnl_Left, MyBtnImg.MenuMnsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Right, MyBtnImg.MenuPlsBtnImg)
            SetPnlButtonPro(Btn_Pnl_Up, MyBtnImg.UpBtnImg)

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("InitPnlButton() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub SetPnlButtonPro(ByRef PnlBtn As Button, ByVal PnlBtnImg() As Bitmap)
        Try
            PnlBtn.Text = ""
            PnlBtn.FlatStyle = FlatStyle.Flat
            PnlBtn.FlatAppearance.BorderSize = 0
            PnlBtn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
            PnlBtn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
            ' Only the first bitmap is used; an empty array raises an index error, which the Catch
            ' below reports when messages are permitted.
            PnlBtn.BackgroundImage = PnlBtnImg(0)
            PnlBtn.BackgroundImageLayout = Windows.Forms.ImageLayout.Zoom
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MsgBox("SetPnlButtonPro() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub InitProgStsLed()
        Try
            ' ReDim(5) gives six slots, 0 to 5, in off/on pairs per colour: even indexes are off,
            ' odd are on (0/1 green, 2/3 yellow, 4/5 red).
            ReDim PrgStsLedImg(5)
            PrgStsLedImg(0) = My.Resources.GrnLedGrnOff
            PrgStsLedImg(1) = My.Resources.GrnLedGrnOn
            PrgStsLedImg(2) = My.Resources.YlwLedYlwOff
            PrgStsLedImg(3) = My.Resources.YlwLedYlwOn
            PrgStsLedImg(4) = My.Resources.RedLedRedOff
            PrgStsLedImg(5) = My.Resources.RedLedRedOn

            ' The three connection LED labels all start on green-off, image 0.
            TlStrpLbl2_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl4_ConSts.BackgroundImage = PrgStsLedImg(0)
            TlStrpLbl6_ConSts.BackgroundImage = PrgStsLedImg(0)

            ' Two alarm images: index 0 is the normal warning icon and index 1 the red one. The
            ' empty Catch below means a missing resource leaves these arrays partly filled without
            ' notice.
            ReDim AlrmImg(1)
            AlrmImg(0) = My.Resources.Warn
            AlrmImg(1) = My.Resources.WarnRed

        Catch ex As Exception
        End Try
    End Sub

    Private Sub WorkOffLineBuffOp()

        'Convert the buffer to parameters.
        If workOfflineDKM411 Then
            ' New buffer
            DK411_ConfigBuffer = MBRdRegBuffByteD650
            ' In offline mode the D650 read buffer becomes the configuration buffer, is converted
            ' to integer parameters, and is pushed into the GUI with a Read operation. Writing to
            ' file is then enabled and the device is marked writeable.
            ConvertParametersToIntMBRdRegBuf()
            'Put buffer to Param from file
            UpdateParametersGUIObjects(Module_DKM_411.ParameterReadWriteOperation.Read)
            ' New buffer
            Btn_WrToFile.Enabled = True
            DeviceIsWriteable = True
        End If
    End Sub


    ' Manu button tsks
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control
        ' Searches only the form's top-level Controls collection, not nested containers. If
        ' several names match, the last one wins, and Nothing comes back when none do.
        Dim FoundCtrl As Control = Nothing
        For Each ctrl As Control In Me.Controls
            If ctrl.Name = CntrlName Then FoundCtrl = ctrl
        Next
        Return FoundCtrl
    End Function

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    Private Sub SetDeviceBootMode()
        Dim TxtBuf As String = ""
        Dim ReTx As Boolean

        ' The warning text joins dictionary entries Msg1 to Msg5, one per line, so every key must
        ' exist in languageDict.
        TxtBuf = languageDict.Item("Msg1") & vbNewLine
        TxtBuf = TxtBuf + languageDict.Item("Msg2") & vbNewLine
        TxtBuf = TxtBuf + languageDict.Item("Msg3") & vbNewLine
        TxtBuf = TxtBuf + languageDict.Item("Msg4") & vbNewLine
        TxtBuf = TxtBuf + languageDict.Item("Msg5") & vbNewLine


        ' ReTx is True only when the user presses OK; Cancel or closing the box sends nothing.
        ReTx = DialogResult.OK = MessageBox.Show(TxtBuf, _
                                                 languageDict.Item("Warning") + "!", _
                                                 MessageBoxButtons.OKCancel, _
                                                 MessageBoxIcon.Warning)
        If ReTx Then
            SendBootCommand()
            ' Success is judged by the UsbBufWrSucces flag after the send, not by a return value.
            ' Scan mode is turned off only when the write succeeded.
            If UsbBufWrSucces Then
                TlStrpLbl1_DataSts.Text = languageDict.Item("SentBootCmd")
                ScanModeActive = False
            Else
                TlStrpLbl1_DataSts.Text = languageDict.Item("NotSentBootCmd")
            End If
        End If

    End Sub

    Private Function SendBootCommand_411() As Boolean
        Dim ReturnData As Boolean = True
        Dim ReturnState As Byte = 0

        ClrMBVars()
        If ConnectStatus Then
            MBRegisterDataVar = &H1
            ' Prepares the Modbus variables for a single-register write of value 1 at address
            ' &H4006. MBWriteSingleRegister then builds the frame into MBTxBuf, and its state is
            ' passed on to the report exchange.
            SetMBVars(&H4006, &H1, &H1)
            ReturnState = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            Try
                ' The HID device is searched for only while it has not been detected; once found,
                ' the flag keeps later calls from searching again.
                If myDeviceDetected = False Then myDeviceDetected = FindTheHid()
                If myDeviceDetected Then ExchangeInputAndOutputReports(ReturnState)
            Catch ex As Exception
                ReturnData = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ' After the message the exception is rethrown, so the caller sees the exception
                ' rather than a False result.
                Throw
            End Try
            ' With a positive MBUsbPcktDly, the method blocks for that many milliseconds using
            ' Tmr_TimeOut. It loops until TimeOutFlag is set or AllLoopEnable is cleared, calling
            ' DoEvents so timer and UI messages keep being processed.
            If MBUsbPcktDly > 0 Then
                With Tmr_TimeOut
                    .Interval = MBUsbPcktDly
                    TimeOutFlag = False
                    .Enabled = True
                End With
                While ((TimeOutFlag = False) And AllLoopEnable)
                    Application.DoEvents()
                    Thread.Sleep(2)
                End While
            End If
        Else
            ReturnData = False
        End If
        Return ReturnData
    End Function

    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim VarCnt As Integer
        Dim RegCntPerUsbPckt As Integer
        Try
            If sts = True Then
                ' For serial, SCADA and TCP/IP the maximum is BlckCnt * Cfc; with the defaults
                ' that is 32 * 1 = 32. Connection types outside these four cases leave VarCnt at
                ' 0.
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.SERIAL
                        VarCnt = BlckCnt * Cfc
                    Case ConnectionTypes.SCADA
                        VarCnt = BlckCnt * Cfc
                    Case ConnectionTypes.TCPIP
                        VarCnt = BlckCnt * Cfc
                    Case ConnectionTypes.USB
                        ' With the defaults, 64 * 32 = 2048 registers; 2048 \ 28 = 73 with
                        ' remainder 4, so a read gets a maximum of 74 * Cfc.
                        RegCntPerUsbPckt = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            ' A read packet carries 28 registers (RdWr = 0); any other RdWr value
                            ' uses 26.
                            UsbMaxDataSize = 28
                        Else
                            UsbMaxDataSize = 26
                        End If
                        ' Example: RegCnt 4 and BlckCnt 14 give 56 registers, and 56 \ 28 = 2, so
                        ' the maximum is 2 * Cfc. With a remainder the maximum becomes (quotient +
                        ' 1) * Cfc instead. If everything fits in one packet, VarCnt stays 0.
                        If (RegCntPerUsbPckt > UsbMaxDataSize) Then
                            ' This case applies when the block count is bigger than 1 = 4 registers from one address.
                            VarCnt = CByte(RegCntPerUsbPckt \ UsbMaxDataSize) * Cfc
                            ' CByte limits the packet count to 0 to 255; a larger quotient raises
                            ' an OverflowException, which the Catch below handles.
                            If (RegCntPerUsbPckt Mod UsbMaxDataSize) > 0 Then
                                VarCnt = CByte((RegCntPerUsbPckt \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select
                ' PrgrsBarCnt restarts from 0 together with the bar, so progress for a new
                ' transfer counts from zero.
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = VarCnt
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                ' Turning the bar off hides it and resets its value, leaving it ready for the next
                ' SetPrgrssBrVal(True).
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_411/SetPrgrssBrVal() ->" + ControlChars.NewLine + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Control Methods"
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)

        ' MainForm_ConfigurationTabs holds every TabControl added by AddTabControls, so this
        ' enables or disables the whole configuration interface.
        For Each ConfigTab As TabControl In MainForm_ConfigurationTabs
            ConfigTab.Enabled = state
        Next
    End Sub


    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        Dim tmrstate As Boolean

        ' The SCADA timer is stopped during the transfer and then restored to its earlier state,
        ' so it is re-enabled only if it was running before.
        tmrstate = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        ReadFromDevice()
        Tmr_Scada.Enabled = tmrstate

        Thread.Sleep(100)
    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        Dim tmrstate As Boolean

        ' Same pattern as the read button: SCADA polling is paused for the duration of
        ' WriteToDevice and then restored.
        tmrstate = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False
        WriteToDevice()
        Tmr_Scada.Enabled = tmrstate

    End Sub


    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' JustRead and JustWrite first recurse into AllDisable, so only the named pair of
                ' buttons ends up enabled.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                ' The RTC set button, in group box GrpBx_Module_Time_RTC on page 2 of
                ' Tbp_Controls_Module, is enabled whenever write buttons are enabled and disabled
                ' with AllDisable.
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            ' Unlike JustRead and JustWrite, these cases leave the other buttons as they are.
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End Select
    End Sub

#End Region

#Region "TrView_Menu"
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        ' Root nodes carry a TabControl's display name from TableEditor column 1, and child nodes
        ' carry page names from column 3. CheckIfTabIsVisible both finds the TabControl and makes
        ' it the only visible one.
        If (TrVw_Configuration.SelectedNode.Parent Is Nothing) Then
            'searching for a group
            Dim TbCnt As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If TbCnt IsNot Nothing Then
                TbCnt.SelectTab(0)
            End If
        Else
            'searching for a page
            Dim TbCnt As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If TbCnt IsNot Nothing Then
                ' CheckIfTabPageSelected returns -1 when no page text matches the node. Tree
                ' children and tab pages are both built from TableEditor column 3, so their texts
                ' are the same.
                TbCnt.SelectTab(CheckIfTabPageSelected(TbCnt, TrVw_Configuration.SelectedNode.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose text equals nName exactly, or -1 when
    ''' none matches.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim iterator As Integer = 0
        For Each tbP As TabPage In tabCnt.TabPages
            If tbP.Text = nName Then
                Return iterator
            End If
            iterator = iterator + 1
        Next
        Return -1
    End Function

    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        ' Every child of Pnl_Main is expected to be a TabControl, as AddTabControls adds only
        ' those. The display name for each control name comes from FindTabName_InTableEditor.
        For Each ctrl As TabControl In Pnl_Main.Controls
            If FindTabName_InTableEditor(ctrl.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(ctrl.Name) Then
                    ' On a match every TabControl is hidden, and only the match is shown again.
                    ' With no match, Nothing is returned and visibility is left unchanged.
                    For Each allTab As TabControl In Pnl_Main.Controls
                        allTab.Visible = False
                    Next
                    ctrl.Visible = True
                    Return ctrl
                End If
            End If
        Next
        Return Nothing
    End Function

    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        ' Linear scan of DT_Tables: column 0 is the TabControl name and column 1 its display name.
        ' The first match is returned, or Nothing when the name is absent.
        For Each row As DataRow In DT_Tables.Rows
            If row.Item(0) = tName Then
                Return row.Item(1)
            End If
        Next
        Return Nothing
    End Function
#End Region
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        ' Only child nodes select a SCADA page, by matching text; if several pages share that
        ' text, the last one is selected.
        If TrVw_Scada.SelectedNode.Parent Is Nothing = False Then
            For Each tabPge As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = tabPge.Text Then
                    Tab_Scada.SelectedTab = tabPge
                End If
            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        ' Job 2 is added while the Harmonics or Scope page is selected and removed for every other
        ' page.
        If Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics" Or _
            Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If

        ' Both event-log buttons are moved to sit RqstEvntScd pixels below the bottom edge of
        ' DtGrdVw_Event, keeping their X positions.
        Btn_ReadEventLogFromDevice.Location = New Point(Btn_ReadEventLogFromDevice.Location.X, _
                                                         DtGrdVw_Event.Location.Y + DtGrdVw_Event.Height + RqstEvntScd)
        Btn_WriteEventsToFile.Location = New Point(Btn_WriteEventsToFile.Location.X, _
                                                    DtGrdVw_Event.Location.Y + DtGrdVw_Event.Height + RqstEvntScd)
    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myTab As TabControl = CType(sender, TabControl)
    End Sub

#Region "Init Form Controls"
    Private Sub InitFormControls()
        ' Load the configFile for the forms:
        LoadDeviceFilesForForms()
        'Load interfaces
        AddTabControls()
        ' Runs after AddTabControls: both read the same TableEditor rows, so the tree nodes match
        ' the tab names and pages built there.
        LoadTreeviews()
    End Sub
    Private Sub LoadDeviceFilesForForms()
        Try
            '   !----------------- IMPORTANT ---------------------!
            Dim filepath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location) & "\DeviceFiles\D620.xml"

            ' If reading fails, the message is shown and the DT_ tables are left unset; later
            ' steps then fail inside the Load handler's Try.
            DT_Config.ReadXml(filepath)
            ' DataSet.Tables returns Nothing for a table name missing from the file.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


    ''' <summary>
    ''' One TabControl for each TableEditor row (column 2 pages named in column 3), with its group
    ''' boxes and parameter controls; only the first one is shown.
    ''' </summary>
    Private Sub AddTabControls()
        Dim tmpStr() As String
        Dim tabCntrl As TabControl
        Dim tbPg As TabPage

        ' Clearing the panel and ParameterControlsList before rebuilding keeps earlier controls
        ' from remaining alongside the new ones.
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()

        For Each rw As DataRow In DT_Tables.Rows
            tabCntrl = New TabControl
            tabCntrl.Name = CStr(rw(0))
            tabCntrl.Dock = DockStyle.Fill
            tabCntrl.Visible = False
            ' Column 3 holds comma-separated page names, and column 2 gives the page count. For
            ' example, 3 with "A,B,C" gives pages A, B and C; fewer names than the count raises an
            ' index error.
            tmpStr = rw(3).ToString.Split(",")
            For j = 0 To CInt(rw(2) - 1)
                tbPg = New TabPage
                tbPg.BackColor = Color.White
                tbPg.AutoScroll = True
                tbPg.Text = tmpStr(j)
                tabCntrl.TabPages.Add(tbPg)
            Next
            ' Rows with a page count of 0 create no visible interface: the TabControl is neither
            ' added to the panel nor to MainForm_ConfigurationTabs.
            If rw(2) > 0 Then
                AddExistingGroupBoxesToTabControl(tabCntrl)
                Pnl_Main.Controls.Add(tabCntrl)
                MainForm_ConfigurationTabs.Add(tabCntrl)
            End If
        Next

        ' Shows only the first TabControl added to the panel; all others stay hidden until the
        ' tree selects them.
        For Each tbCntrlPge As TabControl In Pnl_Main.Controls
            tbCntrlPge.Visible = True
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' TableGroupBoxEditor columns: 0 name, 1 owning TabControl, 2 page index, 3/4 left/top, 5/6
    ''' width/height, 7 caption.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)
        For Each tmpRowGrpBx As DataRow In DT_GroupBoxes.Rows
            ' Only group boxes whose column 1 names this TabControl are built. Column 2 is a
            ' zero-based page index into its TabPages.
            If tmpRowGrpBx(1) = tbPage.Name.ToString Then
                Dim tmpGrpBx As GroupBox = New GroupBox
                tmpGrpBx.Name = CStr(tmpRowGrpBx(0))
                tmpGrpBx.Text = CStr(tmpRowGrpBx(7))
                tmpGrpBx.Width = CInt(tmpRowGrpBx(5))
                tmpGrpBx.Height = CInt(tmpRowGrpBx(6))
                tmpGrpBx.Left = CInt(tmpRowGrpBx(3))
                tmpGrpBx.Top = CInt(tmpRowGrpBx(4))
                tmpGrpBx.BackColor = Color.White
                ' The group box is filled with its parameter controls before it is placed on its
                ' page.
                AddExistingParameterControlsToTabControl(tmpGrpBx)
                tbPage.TabPages.Item(CInt(tmpRowGrpBx(2))).Controls.Add(tmpGrpBx)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The ParameterControlObjects rows of this group box (column 13); column 6 names the control
    ''' type.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        For Each tmpRow As DataRow In DT_ParameterControls.Rows
            If tmpRow(13) = grpBx.Name.ToString Then
                ' Only rows of type "NumericUpDown" create a control; rows of any other type are
                ' skipped without notice.
                Select Case tmpRow(6)
                    Case "NumericUpDown"
                        Dim cntrl As Control = Create_NumericControl_FirstTime(tmpRow)
                        grpBx.Controls.Add(cntrl)
                        ' ParameterControlsList collects every created control, so code elsewhere
                        ' can reach the parameters without walking the tab pages.
                        ParameterControlsList.Add(cntrl)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Columns: 3 sign, 4 name, 5 unit, 7 control name, 8/9 low/high limit, 10 default, 11 divide
    ''' ratio, 12 increment, 14/15 left/top.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        ' The function's own result variable holds the control while it is configured, and it is
        ' returned when the function ends.
        Create_NumericControl_FirstTime = New DK_MultiControls.DK_NumericUpDown
        With CType(Create_NumericControl_FirstTime, DK_MultiControls.DK_NumericUpDown)
            .Name = CStr(tmpRow(7))
            .ParameterUnit = CStr(tmpRow(5))
            .ParameterName = CStr(tmpRow(4))
            ' Only the exact text "UNSIGNED" keeps the stored low limit. Any other sign value
            ' subtracts &HFFFF (65535) in Long arithmetic, so 65435 becomes -100.
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow(8))
            Else
                .LowLimit = CInt(CLng(tmpRow(8)) - &HFFFFL)
            End If
            .HighLimit = CInt(tmpRow(9))
            .DefaultValue = CInt(tmpRow(10))
            .DivideRatio = CDbl(tmpRow(11))
            .IncrementValue = CInt(tmpRow(12))
            .Left = CInt(tmpRow(14))
            .Top = CInt(tmpRow(15))
            .BackColor = Color.White
            ' UpdateControl is called last, after limits, default, ratio and increment are all
            ' set.
            .UpdateControl()
        End With
    End Function
#End Region

    Private Sub LoadTreeviews()
        ' Load configuration
        If DT_Config.Tables("TableEditor") IsNot Nothing Then TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
    End Sub

    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        ' The tree is cleared first, so a repeated load does not duplicate nodes.
        TrVw_Configuration.Nodes.Clear()
        If (dt Is Nothing = False) Then
            For Each row As DataRow In dt.Rows
                Dim newNode As New TreeNode
                Dim array() As String = row.Item(3).ToString.Split(",")
                ' The root text is the display name from column 1, which CheckIfTabIsVisible
                ' matches against. The children are the first column-2 names from column 3, in the
                ' same order as the tab pages.
                newNode.Text = row.Item(1)
                For el As Integer = 0 To row.Item(2) - 1
                    Dim tempNode As New TreeNode
                    tempNode.Text = array(el)
                    newNode.Nodes.Add(tempNode)
                Next
                TrVw_Configuration.Nodes.Add(newNode)
            Next
        End If
    End Sub


End Class
End Namespace
