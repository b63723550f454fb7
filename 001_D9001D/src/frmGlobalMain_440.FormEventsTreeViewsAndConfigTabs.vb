' Builds and runs the main device form. On load it links the status-bar labels to shared
' connection variables, creates the measurement elements and connects. It then reads a
' configuration XML into DataTables and turns their rows into tab controls, group boxes, parameter
' controls and tree nodes. The configuration tree and the tab controls both come from the
' TableEditor table: column 1 gives the node text and column 0 gives the tab control name, which
' is how a selected node finds its tab control. Other handlers switch a job by SCADA page, send a
' boot command, size the progress bar by connection type and enable the read/write buttons by
' state.
Imports System.IO
Imports System.Xml

Namespace D9001D
Partial Public Class frmGlobalMain_440
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ConfigurationTab_Click is attached to this event through its Handles clause.
    ''' </summary>
    Public Event SelectedIndexChanged As System.Windows.Forms.TabControlEventHandler

    ''' <summary>
    ''' Stops the SCADA timer and empties the job list before disposing. It then shows the
    ''' connection form again with its _FormShowEnable flag cleared.
    ''' </summary>
    Private Sub frmGlobalMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Tmr_Scada.Enabled = False
        JobList.Clear()
        Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub

    ''' <summary>
    ''' Load runs its steps in a fixed order. The USB slave address is set first, so every later
    ''' exchange uses it. The status labels are linked before the element creation and connection
    ''' steps. The configuration controls are built from XML before CheckIfScadaPanelSelected and
    ''' the offline buffer step.
    ''' </summary>
    Private Sub frmGlobalMain_440_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            changeModbusSlaveAddressIfUSB()
            Btn_RdFrmDev.Enabled = True

            Main_TabLeft.SelectedIndex = 0
#If Not Debug Then
            ' In non-Debug builds the left tab control is disabled when monitoring is cancelled.
            ' The line at the end of the Try enables it again, so it stays disabled only if a step
            ' before that line throws.
            If Main_TabLeft.SelectedIndex = 0 And ConnectionDataPack.CancelMonitoring Then Main_TabLeft.Enabled = False
#End If
            ' Hands this form's polling timer to the shared module.
            MainControlModule.PollingTimer = PollingTimer

            '------------------------------------------------------------
            'Hide Menu Items
            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False
            '------------------------------------------------------------

            '------------------------------------------------------------
            'Linking status labels of this form to MBVariable
            StateDataReady = TlStrpLbl6_ConSts
            ' These are shared variables, so assigning this form's labels to them lets any code
            ' that writes through them update this status bar.
            StateLabel = TlStrpLbl1_DataSts
            StateLedRx = TlStrpLbl2_ConSts
            StateLedTx = TlStrpLbl4_ConSts
            StateProgress = TlStrpPrgrssBr
            '------------------------------------------------------------
            GetActiveFiderCountAndCreateMeasurementElements()
            createFiderStates()
            createTHDElements()
            createHarmonicElements()
            createMaxAvgValues()
            createEnergyElements()
            Remote_Connect()
            '------------------------------------------------------------
            InitFormControls()
            CheckIfScadaPanelSelected()

            WorkOffLineBuffOp()
            Main_TabLeft.Enabled = True
        Catch ex As Exception
            Dim Exception_Flag As Boolean = False
            If Exception_Flag Then MessageBox.Show("frmGlobalMain_440/frmGlobalMain_440_Load()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' A USB connection always uses slave address 1. Every other connection type keeps the current
    ''' MBSlvAddrVar.
    ''' </summary>
    Private Sub changeModbusSlaveAddressIfUSB()
        If ConnectionDataPack.ConnectionType = ConnectionTypes.USB Then
            MBSlvAddrVar = 1
        End If
    End Sub

    ''' <summary>
    ''' Loads the named file from the user's desktop and writes the document back to the same path.
    ''' If the file is missing, Load throws.
    ''' </summary>
    Private Sub changeSomeXmlNodes()
        Dim path As String
        path = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        Dim xmlPath As String
        xmlPath = System.IO.Path.Combine(path, "DKM440_18 - Copy.xml")

        Dim myXmlDoc As New XmlDocument
        myXmlDoc.Load(xmlPath)

        myXmlDoc.Save(xmlPath)
    End Sub

    ''' <summary>
    ''' In offline mode the configuration buffer is taken from the Modbus read buffer and the GUI
    ''' parameters are filled in a Read pass. Writing is then marked as allowed even though no
    ''' device read happened.
    ''' </summary>
    Private Sub WorkOffLineBuffOp()

        If workOfflineDKM411 Then
            DK411_ConfigBuffer = MBRdRegBuffByte
            UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
            DeviceIsWriteable = True
            MsgBox("Read Ok!", MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End If

    End Sub

    ''' <summary>
    ''' Searches only the form's direct children, not nested controls. If several children share the
    ''' name, the last one found is returned. If none match, it returns Nothing.
    ''' </summary>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control

        Dim n As Control = Nothing

        For Each Ctrl As Control In Me.Controls
            If Ctrl.Name = CntrlName Then
                n = Ctrl
            End If
        Next

        Return n

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Shows the Test_Debug form modally and disposes it after it closes.
        Dim F As New Test_Debug
        F.ShowDialog()
        F.Dispose()

    End Sub

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    ''' <summary>
    ''' The command is sent only after the user presses OK on the warning and the password unlock
    ''' succeeds. After a successful send, the connection form closes its USB link and both status
    ''' bars report the new state.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim MsgTxt As String = ""
        MsgTxt = "  When you press the OK button, the device will re-start the software in update mode."
        MsgTxt += " During this process, unable to perform the main functions of the device and the connection will be lost."
        MsgTxt += " For the system safety, make sure the device is unplugged to the mains and genset connections."
        MsgTxt += " When the software installation process is complete, restart the device."
        MsgTxt += " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(MsgTxt, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            ' Only a return value of exactly 1 counts as accepted. Any other value shows the
            ' failure message.
            If UnLockDevCnfgRdPassWord() = 1 Then          'If Password OK
                SendBootCommand_440()
                ' Success is judged from UsbBufWrSucces, not from the Boolean that
                ' SendBootCommand_440 returns.
                If UsbBufWrSucces Then         'If Command Send Ok, Go Update Mode
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    TlStrpLbl1_DataSts.Text = "Sent to the boot command !"
                    ScanModeActive = False      'For Off Line Buffer Operations
                Else
                    TlStrpLbl1_DataSts.Text = "Not sent to the boot command !"
                End If
            Else
                MsgBox("Password Fail")

            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a single-register write of value 1 into MBTxBuf and passes the result to the HID
    ''' exchange. It returns False when not connected, or when the exchange throws; in that case the
    ''' message is shown and the exception is rethrown to the caller.
    ''' </summary>
    Private Function SendBootCommand_440() As Boolean


        Dim bBuff As Byte = 0

        ClrMBVars()
        SendBootCommand_440 = True
        If ConnectStatus Then

            MBRegisterDataVar = 1
            SetMBVars(16390, 1, 1)

            bBuff = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)   'For USB Connection Type

            Try
                ' FindTheHid runs only until a device has been detected once; after that the
                ' stored flag is used. If no device is found, nothing is sent, but the function
                ' still returns True.
                If Not myDeviceDetected Then myDeviceDetected = FindTheHid()
                If myDeviceDetected Then ExchangeInputAndOutputReports(bBuff)
            Catch ex As Exception
                SendBootCommand_440 = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' With a nonzero packet delay, the timeout timer is started and the loop pumps
            ' messages every 2 ms. It stops when TimeOutFlag becomes True or AllLoopEnable turns
            ' False. With a delay of 0, the function returns at once.
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                While TimeOutFlag = False And AllLoopEnable
                    Application.DoEvents()
                    Threading.Thread.Sleep(2)
                End While
            End If

        Else
            SendBootCommand_440 = False
        End If
    End Function

    ''' <summary>
    ''' With sts True, the bar's maximum becomes the expected number of steps, and PrgrsBarCnt and
    ''' the value are reset to 0. With sts False, the bar is only hidden and zeroed. For serial,
    ''' TCP/IP and SCADA connections the maximum is BlckCnt * Cfc; the defaults give 32 * 1 = 32.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean _
                              , Optional ByVal RegCnt As Integer = 64 _
                              , Optional ByVal BlckCnt As Integer = 32 _
                              , Optional ByVal Cfc As Integer = 1 _
                              , Optional ByVal RdWr As Integer = 0)

        Dim Prgrssbarvar As Integer
        Dim bytCalc As Integer

        Try
            If sts Then

                ' Any other connection type matches no case and leaves the maximum at 0.
                Select Case ConnectionDataPack.ConnectionType
                    Case CType(ConnectionTypes.SERIAL, Int32)
                        Prgrssbarvar = BlckCnt * Cfc
                    Case CType(ConnectionTypes.TCPIP, Int32)
                        Prgrssbarvar = BlckCnt * Cfc
                    Case CType(ConnectionTypes.SCADA, Int32)
                        Prgrssbarvar = BlckCnt * Cfc
                    Case CType(ConnectionTypes.USB, Int32)
                        bytCalc = RegCnt * BlckCnt
                        If RdWr = 0 Then UsbMaxDataSize = 28 Else UsbMaxDataSize = 26
                        If bytCalc > UsbMaxDataSize Then
                            ' For USB the maximum counts packets of UsbMaxDataSize bytes, 28 on
                            ' read and 26 on write. Example: RegCnt 10 and BlckCnt 5 on a read
                            ' give 50 bytes; 50 \ 28 = 1, and then the remainder of 22 sets the
                            ' value to (1 + 1) * Cfc. When all bytes fit in one packet, the
                            ' maximum stays 0.
                            Prgrssbarvar = CByte(bytCalc \ UsbMaxDataSize) * Cfc
                            ' With the defaults on a read, 64 * 32 = 2048 bytes; 2048 \ 28 = 73
                            ' with a remainder of 4, so the maximum is 74 * Cfc. If the packet
                            ' count is above 255, CByte throws and the catch leaves the bar
                            ' unchanged.
                            If (bytCalc Mod UsbMaxDataSize) > 0 Then Prgrssbarvar = CByte((bytCalc \ UsbMaxDataSize) + 1) * Cfc
                        End If
                End Select

                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = Prgrssbarvar
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
            Dim Exception_Flag As Boolean = False
            If Exception_Flag Then MessageBox.Show("frmGlobalMain_440/SetPrgrssBrVal() ->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)

        ' Each item is cast to TabControl and gets the same Enabled state.
        For Each myTc As TabControl In MainForm_ConfigurationTabs
            myTc.Enabled = state
        Next

    End Sub

    Private Sub Btn_RdFrmDev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_RdFrmDev.Click

        ReadFromDevice()
        ' The 100 ms sleep blocks the UI thread after the read returns.
        Threading.Thread.Sleep(100)

    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_WrToDev.Click

        WriteToDevice()

    End Sub

    ''' <summary>
    ''' The RTC set button is found by name, tab page, index 2 and group box. It is enabled together
    ''' with the write buttons and turned off only by AllDisable, so JustRead leaves it off.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)

        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' Only AllDisable switches buttons off. The other states only switch buttons
                ' on, so buttons enabled by an earlier state stay enabled.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True


            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")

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

    ''' <summary>
    ''' For a child node, the parent's text picks the tab control and the child's text picks the
    ''' page. For a root node, its tab control opens at page 0. CheckIfTabIsVisible also hides every
    ''' other tab control.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect

        'This event occurs when select a node in the TreeView_Configuration and shows the related tab control

        Dim myTabCnrtl As TabControl

        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            '-----------------------------------------------------
            'This is a child node of the tree view
            'You should be shown the relevant form and selected the related tab control
            myTabCnrtl = CType((CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)), TabControl)
            If Not myTabCnrtl Is Nothing Then
                ' CheckIfTabPageSelected returns -1 when no page text equals the node text, and
                ' that value goes straight to SelectTab.
                myTabCnrtl.SelectTab(CheckIfTabPageSelected(myTabCnrtl, TrVw_Configuration.SelectedNode.Text))
            End If
            '-----------------------------------------------------
        Else
            myTabCnrtl = CType((CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)), TabControl)
            If Not myTabCnrtl Is Nothing Then
                myTabCnrtl.SelectTab(0)
            End If
        End If
        '-----------------------------------------------------

    End Sub

    ''' <summary>
    ''' Returns the index of the first page whose Text equals nName exactly, or -1 when none does.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer

        Dim idxCnt As Integer = 0

        For Each tp As TabPage In tabCnt.TabPages
            If tp.Text = nName Then Return idxCnt
            idxCnt += 1
        Next tp
        Return -1

    End Function

    ''' <summary>
    ''' Maps each panel tab control's Name through the TableEditor table to its display text and
    ''' compares that with tName. On the first match it hides all tab controls, shows that one and
    ''' returns it. With no match, visibility is unchanged and Nothing is returned. Every panel
    ''' child is cast to TabControl, which holds because AddTabControls clears the panel and adds
    ''' only tab controls.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control

        '-----------------------------------------------------
        'Checking if tab exists, if exist remove visible mode to all tab-control
        'and set visible to tab control if selected on the treeview

        For Each MyControl As TabControl In Pnl_Main.Controls

            ' The lookup runs twice per control, and each run scans the whole table.
            If Not FindTabName_InTableEditor(MyControl.Name) Is Nothing Then
                If tName = FindTabName_InTableEditor(MyControl.Name) Then
                    '-----------------------------------------------------
                    'Reset tab control visible mode
                    For Each tc As TabControl In Pnl_Main.Controls
                        tc.Visible = False
                    Next
                    '-----------------------------------------------------
                    MyControl.Visible = True
                    Return MyControl
                End If
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' Finds the first row whose column 0 equals tName and returns its column 1, or Nothing when no
    ''' row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String

        For Each DRow As DataRow In DT_Tables.Rows
            If DRow(0) = tName Then
                Return CType(DRow(1), String)
            End If
        Next
        Return Nothing

    End Function

    Private Sub TrVw_Scada_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect

        Dim trp As TabPage

        ' Only child nodes act; root nodes change nothing. Every page with matching text is
        ' selected in turn, so the last match wins.
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then


            For Each trp In Tab_Scada.TabPages

                If TrVw_Scada.SelectedNode.Text = trp.Text Then
                    Tab_Scada.SelectedTab = trp

                End If


            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged


        ' Job 2 stays added while the Harmonics or Scope page is shown and is removed for any
        ' other page. Moving between those two pages calls AddJob again.
        If CType(Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex), TabPage).Text = "Harmonics" Or CType(Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex), TabPage).Text = "Scope" Then
            '-------------------------------------------------------
            'Add Harmonic Job
            AddJob(2, 0, True)
        Else
            '-------------------------------------------------------
            'Remove Harmonic Job
            RemoveJob(2)
        End If


    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged


        Dim TbCntrl As TabControl
        TbCntrl = CType(sender, TabControl)

    End Sub

    ''' <summary>
    ''' LoadDeviceFilesForForms fills the three tables that AddTabControls reads, so it must run
    ''' first. The tree comes last.
    ''' </summary>
    Private Sub InitFormControls()

        LoadDeviceFilesForForms()
        AddTabControls()
        LoadTreeviews()

    End Sub


    Private Sub LoadDeviceFilesForForms()
        Try
            ' The path is the running assembly's folder plus a DeviceFiles subfolder.
            Dim xmlPath As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\DeviceFiles\DKM440.xml"

            ' A failure to read the file is shown. LoadTreeviews then checks for the
            ' TableEditor table itself.
            DT_Config.ReadXml(xmlPath)
            ' Tables(name) returns Nothing when the XML has no table of that name.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try


    End Sub

    Private Sub LoadTreeviews()

        ' Without a TableEditor table, the tree keeps whatever nodes it already has.
        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))

        End If

    End Sub


    ''' <summary>
    ''' Each row becomes one root node named from column 1. It gets column-2 children taken in order
    ''' from the comma-separated column 3; for example, 3 and "A,B,C" give A, B, C. Items are not
    ''' trimmed, and AddTabControls splits the same way, so node and page texts still match exactly.
    ''' If column 2 exceeds the number of items, indexing throws.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)

        Dim parentNode As TreeNode, slicedStr() As String, childNode As TreeNode
        TrVw_Configuration.Nodes.Clear()
        If Not dt Is Nothing Then
            For Each DRow As DataRow In dt.Rows
                parentNode = New TreeNode()

                slicedStr = DRow(3).ToString.Split(",")

                parentNode.Text = CType(DRow(1), String)

                For i As Integer = 0 To DRow(2) - 1
                    childNode = New TreeNode()


                    childNode.Text = slicedStr(i)
                    parentNode.Nodes.Add(childNode)
                Next i
                TrVw_Configuration.Nodes.Add(parentNode)
            Next


        End If
    End Sub


    ''' <summary>
    ''' Clears the panel and ParameterControlsList, so both hold only what this build creates. Each
    ''' TableEditor row makes one hidden TabControl, named from column 0, with pages named from the
    ''' split column 3. Only rows whose column 2 is above 0 get group boxes and are added to the
    ''' panel, so a row with no pages has no tab control for its tree node to find.
    ''' </summary>
    Private Sub AddTabControls()

        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()
        Dim slicedStr() As String
        ' The new row only gives the variable a starting value. It is never added to the table and
        ' is replaced on the first pass.
        Dim DRow As DataRow = DT_Tables.NewRow
        For i As Integer = 0 To DT_Tables.Rows.Count - 1
            Dim TabCntrl = New TabControl
            DRow = CType(DT_Tables.Rows(i), DataRow)
            TabCntrl.Name = CType(DRow(0), String)
            TabCntrl.Dock = DockStyle.Fill
            TabCntrl.Visible = False

            slicedStr = DRow(3).ToString.Split(",")
            For q As Integer = 0 To DRow(2) - 1
                Dim tb As New TabPage

                tb.BackColor = Color.White
                tb.AutoScroll = True
                tb.Text = slicedStr(q)
                TabCntrl.TabPages.Add(tb)
            Next q

            If DRow(2) > 0 Then
                AddExistingGroupBoxesToTabControl(TabCntrl)
                Pnl_Main.Controls.Add(TabCntrl)
            End If

        Next

        ' The loop exits after its first item, so only the first tab control added is made
        ' visible.
        For Each tbp As TabControl In Pnl_Main.Controls
            tbp.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Uses each TableGroupBoxEditor row whose column 1 equals the tab control name. Column 0 is
    ''' the box name, 7 the caption, 3 and 4 the left and top, 5 and 6 the width and height, and 2
    ''' the page index. Parameter controls are added before the box is placed on its page. A page
    ''' index past the page count throws.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)

        For Each dr As DataRow In DT_GroupBoxes.Rows
            If dr(1) = tbPage.Name.ToString Then
                Dim GrpBxCnrtl As New GroupBox

                GrpBxCnrtl.Name = CType(dr(0), String)
                GrpBxCnrtl.Text = CType(dr(7), String)
                GrpBxCnrtl.Width = CType(dr(5), Integer)
                GrpBxCnrtl.Height = CType(dr(6), Integer)
                GrpBxCnrtl.Left = CType(dr(3), Integer)
                GrpBxCnrtl.Top = CType(dr(4), Integer)
                GrpBxCnrtl.BackColor = Color.White
                GrpBxCnrtl.Visible = True

                AddExistingParameterControlsToTabControl(GrpBxCnrtl)

                tbPage.TabPages.Item(CType(dr(2), Integer)).Controls.Add(GrpBxCnrtl)
            End If

        Next

    End Sub

    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)


        ' Column 13 links a control row to its group box by name, and column 6 names the control
        ' kind. Rows are handled in table order, which sets the order of controls in the box and
        ' in ParameterControlsList.
        For Each dr As DataRow In DT_ParameterControls.Rows

            If dr(13) = grpBx.Name.ToString Then
                Dim cntrltype As Object = dr(6)

                If cntrltype = "ComboControl" Then
                    AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(dr))


                ElseIf cntrltype = "ComboControl440" Then
                    AddParameterControlToSelectedTab(grpBx, Create_ComboControl440_FirstTime(dr))

                ElseIf cntrltype = "ComboControl3" Then

                    ' ComboControl3 rows use the same factory as ComboControl rows.
                    AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(dr))

                ElseIf cntrltype = "ComboBox" Then

                    AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(dr))

                ElseIf cntrltype = "NumericUpDown" Then
                    AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(dr))

                ElseIf cntrltype = "CheckBox" Then
                    AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(dr))

                ElseIf cntrltype = "MaskedControl" Then
                    AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(dr))

                ElseIf cntrltype = "IPSelectControl" Then
                    AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(dr))

                ElseIf cntrltype = "UserScreenSelection" Then
                    AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(dr))

                ElseIf cntrltype = "InputController" Then
                    AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(dr))

                ElseIf cntrltype = "Button" Then
                    AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(dr))
                Else
                    ' An unknown class name is skipped, and later rows for this group box
                    ' are still created.
                    Continue For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every created control is put in its group box and recorded in ParameterControlsList before
    ''' the extra handlers are attached.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox,
                                        ByVal cntrl As Control)

        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
        AddExtEventHandlers(cntrl)

    End Sub


    ''' <summary>
    ''' Only the control with this exact Name gets handlers. Its direct TrackBar and NumericUpDown
    ''' children call the ratio handler on a mouse press.
    ''' </summary>
    Private Sub AddExtEventHandlers(ByVal cntrl As Control)

        If cntrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then
            For Each tc As Control In cntrl.Controls
                If TypeOf tc Is TrackBar Or TypeOf tc Is NumericUpDown Then
                    AddHandler tc.MouseDown, AddressOf CurrTrfRatioMulEventHandler
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' When the current-transformer multiplier changes between 5 and 1, the ratio control beside it
    ''' in the same group box takes the matching step and its value is scaled by five.
    ''' </summary>
    Private Sub CurrTrfRatioMulEventHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' The sender is the inner TrackBar or NumericUpDown. Its parent must be the multiplier
        ' control and its grandparent the group box, or the casts throw.
        Dim ctrl As DK_MultiControls.DK_ComboControl3 = CType((CType(sender, Control)).Parent, DK_MultiControls.DK_ComboControl3)
        Dim CtrlGrpBx As GroupBox = CType((CType(sender, Control)).Parent.Parent, GroupBox)
        For Each ctl As Control In CtrlGrpBx.Controls
            If (ctl.Name = "CBK_Cntrl_CurrentTrf.Ratio") And (TypeOf ctl Is DK_MultiControls.DK_ComboControl3) Then
                Dim ctlReduce As DK_MultiControls.DK_ComboControl3 = CType(ctl, DK_MultiControls.DK_ComboControl3)
                ' The ratio is rescaled only when the multiplier differs from the last one seen.
                ' Any value other than 5 or 1 is recorded but changes nothing else.
                If CurrenTrfRaioMulLast <> ctrl.ReadValue Then
                    CurrenTrfRaioMulLast = ctrl.ReadValue
                    Dim TempCurrValue As Integer = ctlReduce.ReadValue
                    If ctrl.ReadValue = 5 Then
                        ctlReduce.IncrementValue = 5
                        ctlReduce.TrcBarTick = 5
                        ctlReduce.UpdateAll()
                        ' Example: a ratio of 1000 under multiplier 1 becomes 5000 with step 5. A
                        ' value above 13106 keeps its old number.
                        If TempCurrValue <= 13106 Then ctlReduce.ReadValue = (TempCurrValue * 5)
                        CurrentTrfRatioMul = &H0
                    ElseIf ctrl.ReadValue = 1 Then
                        ctlReduce.IncrementValue = 1
                        ctlReduce.TrcBarTick = 1
                        ctlReduce.UpdateAll()
                        ' CInt rounds to the nearest integer, with halves going to the even
                        ' number. So 5000 goes back to 1000, and 1003 / 5 = 200.6 becomes 201.
                        ctlReduce.ReadValue = CInt(TempCurrValue / 5)
                        CurrentTrfRatioMul = &H1
                    End If
                End If
            End If
        Next
    End Sub


End Class
End Namespace
