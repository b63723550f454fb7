Imports System.IO
Imports System.Reflection
Imports System.Globalization
Namespace D9001D
Partial Public Class frmDKM_210


    ''' <summary>
    ''' VB sizes are upper bounds, so these buffers hold 4096 bytes each, and the file layout
    ''' depends on that.
    ''' </summary>
    Dim D210_ConfigBuffer2(4095) As Byte
    ''' <summary>
    ''' 31 bytes. The unique ID read fills bytes 0–29, and the whole 31 bytes go into parameter
    ''' files.
    ''' </summary>
    Dim D210_ConfigBuffer3(30) As Byte
    Dim DK411_ConfigBuffer(4095) As Byte
    Dim DK411_ConfigBufferNoneConverted(4095) As Byte
    Dim ParameterControlsList As IList(Of Control) = New List(Of Control)()

    Dim RequestPending As Boolean = False
    Dim bool_ScadaDataCancel As Boolean = False
    Dim ScanModeActive As Boolean = False
    Dim DeviceIsWriteable As Boolean = False
    Dim FirstTimeDataReady As Boolean = False
    Dim ReadSequenceSuccesfullyDone As Boolean = False
    Dim RequestType As Integer = 0

    Dim DT_Config As New DataSet
    Dim DT_Tables As DataTable                          'Holds Table Names, deozne values and objects number and names, then the maneger form uploads dynamically all the tabs and groupboxes and controls 
    Dim DT_GroupBoxes As DataTable                      'holds information for controls added onto the groupboxes, at the FrmControlTable
    Dim DT_ParameterControls As DataTable               'holds the information for parameter controls, when clicked on the specific groupboz
    Dim MainForm_ConfigurationTabs As New List(Of TabControl)       'holds the tab that contains configuration menus, it diplays them dynamically after the read is done.



    Public Event SelectedIndexChanged As System.Windows.Forms.TabControlEventHandler


    Private Sub frmGlobalMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The main connection form is shown again and _FormShowEnable cleared when this form
        ' closes.
        Dispose()
        frmMainConnection.Visible = True
        frmMainConnection._FormShowEnable = False

    End Sub
    Private Sub frmDKM_210_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            MainControlModule.PollingTimer = Me.PollingTimer
            UploadLogoToolStripMenuItem.Visible = False
            LanguageMangmentToolStripMenuItem.Visible = False


            MBVariable.StateDataReady = Me.TlStrpLbl6_ConSts
            MBVariable.StateLabel = Me.TlStrpLbl1_DataSts
            MBVariable.StateLedRx = Me.TlStrpLbl2_ConSts
            MBVariable.StateLedTx = Me.TlStrpLbl4_ConSts
            MBVariable.StateProgress = Me.TlStrpPrgrssBr

            ' A failure anywhere in building the screens stops the remaining steps, including the
            ' tree, but loading still continues to the connect step.
            Try
                InitFormControls()                      'Initializing all the controls to have access to Device GUI Input/Output Objects
            Catch ex As Exception
            End Try
            If MBVariable.ConnectionDataPack.ConnectionType > 0 Then Remote_Connect()   'If main select form was one of them so connect remote

            CheckIfScadaPanelSelected()

            'Fill up the Dictionary with Device Type
            FillDictDeviceType(dictDeviceType)

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Find a control from collection control of current form...
    ''' </summary>
    ''' <param name="CntrlName">Control name</param>
    ''' <returns>return control.</returns>
    Private Function AddControlToContainer(ByVal CntrlName As String) As Control

        Dim myControl As Control = Nothing

        ' Only direct children of the form are searched. The last match is returned, or Nothing if
        ' there is none.
        For Each c As Control In Me.Controls
            If c.Name = CntrlName Then
                myControl = c
            End If
        Next
        Return myControl

    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        Dim DebugForm As New Test_Debug
        DebugForm.ShowDialog()
        DebugForm.Dispose()
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()

    End Sub

    ''' <summary>
    ''' Set the devce to boot mode
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim Messge As String = ""

        Messge = "  When you press the OK button, the device will re-start the software in update mode."
        Messge &= " During this process, unable to perform the main functions of the device and the connection will be lost."
        Messge &= " For the system safety, make sure the device is unplugged to the mains and genset connections."
        Messge &= " When the software installation process is complete, restart the device."
        Messge &= " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(Messge, vbOKCancel, "Warning!") = MsgBoxResult.Ok Then
            ' The boot command is sent only after a successful unlock. A failed unlock sends
            ' nothing.
            If UnLockDevCnfgRdPassWord() = 1 Then
                MBVariable.SendBootCommand()
                ' Success is judged by MBVariable.UsbBufWrSucces for every link type. On success
                ' the USB link is closed, so this form can no longer poll.
                If MBVariable.UsbBufWrSucces Then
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


    ' Set Progress Bar Value
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrsMaxVal As Integer
        Try


            If sts Then

                Select Case MBVariable.ConnectionDataPack.ConnectionType
                    Case MainControlModule.ConnectionTypes.TCPIP
                        ' Over TCP, SCADA and serial links the bar counts blocks. Example:
                        ' ReadFromDevice passes 32 blocks, so the maximum is 32 × Cfc. Any other
                        ' connection type leaves the maximum at 0.
                        PrgrsMaxVal = BlckCnt * Cfc
                    Case MainControlModule.ConnectionTypes.SCADA
                        PrgrsMaxVal = BlckCnt * Cfc
                    Case MainControlModule.ConnectionTypes.SERIAL
                        PrgrsMaxVal = BlckCnt * Cfc
                    Case MainControlModule.ConnectionTypes.USB

                        Dim bytreadcount As Integer
                        bytreadcount = RegCnt * BlckCnt

                        If RdWr = 0 Then
                            MBVariable.UsbMaxDataSize = 28       'Read
                        Else
                            MBVariable.UsbMaxDataSize = 26       'Write
                        End If

                        ' For USB the bar counts transfer chunks, of 28 units when reading and 26
                        ' when writing. Example: 64 × 32 = 2048 gives 2048 \ 28 = 73 with
                        ' remainder 4, so the maximum becomes 73 + 1 = 74. For 14 × 1 = 14,
                        ' which does not exceed 28, the maximum stays 0.
                        If bytreadcount > MBVariable.UsbMaxDataSize Then
                            ' A quotient above 255 makes CByte throw. The empty handler then
                            ' leaves the bar as it was. This happens for products over 255 × 28 =
                            ' 7140 when reading.
                            PrgrsMaxVal = CByte(bytreadcount \ MBVariable.UsbMaxDataSize) * Cfc
                            If (bytreadcount Mod MBVariable.UsbMaxDataSize) > 0 Then PrgrsMaxVal = CByte(bytreadcount \ MBVariable.UsbMaxDataSize + 1) * Cfc
                        End If
                End Select

                MBVariable.PrgrsBarCnt = 0

                Me.TlStrpPrgrssBr.Maximum = PrgrsMaxVal
                Me.TlStrpPrgrssBr.Value = 0
                Me.TlStrpPrgrssBr.Visible = True

            Else
                Me.TlStrpPrgrssBr.Visible = False
                Me.TlStrpPrgrssBr.Value = 0

            End If

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' this method engages all tab configurations, when read from device or read from file is pressed. if reading not done then they are disabled
    ''' </summary>
    ''' <param name="state"></param>
    ''' <remarks></remarks>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each grpbxparamcontrl As TabControl In MainForm_ConfigurationTabs
            grpbxparamcontrl.Enabled = state
        Next
    End Sub


    ''' <summary>
    ''' Read Button Clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_RdFrmDev_Click(sender As Object, e As EventArgs) Handles Btn_RdFrmDev.Click

        ReadFromDevice()
        Dim ReadDone As Boolean = Btn_WrToDev.Enabled
        ' The three reads run in sequence on this thread, each doing its own unlock. The 100 ms
        ' pauses separate the sequences.
        System.Threading.Thread.Sleep(100)
        ReadAllNodesFromDevice()
        ReadDone = ReadDone And Btn_WrToDev.Enabled
        System.Threading.Thread.Sleep(100)
        ReadUniqIDIMEIFromDevice()
        If Not ReadDone Then Set_ReadWriteButtons(ReadWriteButtonsState.JustRead)

    End Sub


    ''' <summary>
    ''' Write button clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Btn_WrToDev_Click(sender As Object, e As EventArgs) Handles Btn_WrToDev.Click
        ' The main parameters are sent first, then the node records. The unique ID buffer is never
        ' written to the device.
        WriteToDevice()
        System.Threading.Thread.Sleep(100)
        WriteToDevice_2()
    End Sub

    Private Sub Set_ReadWriteButtons(state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' JustRead and JustWrite first clear all four buttons, then enable their pair.
                ' ReadAvaible and WriteAvaible leave the other pair as it was.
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


    Private Sub TrVw_Configuration_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect


        'First check if selected node has children
        If (TrVw_Configuration.SelectedNode.Parent IsNot Nothing) Then
            'Then it's the tabpage

            Dim TabCntrl As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If TabCntrl IsNot Nothing Then
                ' A child node's text must equal a page's text. When no page matches,
                ' CheckIfTabPageSelected gives -1.
                TabCntrl.SelectTab(CheckIfTabPageSelected(TabCntrl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim TabCntrl As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If TabCntrl IsNot Nothing Then
                ' A top-level node always opens the first page of its tab control.
                TabCntrl.SelectTab(0)
            End If
        End If
    End Sub

    'checks if tabpage is selected or not when node selected
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim cnt As Integer = 0
        For Each tbPg As TabPage In tabCnt.TabPages
            If tbPg.Text = nName Then Return cnt
            'Page found is selected so return hiss cnt number so system knows where to navigate to
            cnt += 1
        Next
        Return -1
    End Function


    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        ' Every control on Pnl_Main must be a TabControl, or this For Each fails its cast.
        ' AddTabControls adds nothing else.
        For Each tbCtrl As TabControl In Pnl_Main.Controls
            If FindTabName_InTableEditor(tbCtrl.Name) IsNot Nothing Then 'Returns if there is nothing in the sending text
                If tName = FindTabName_InTableEditor(tbCtrl.Name) Then

                    ' All tab controls are hidden before the match is shown, so only one is
                    ' visible at a time. When nothing matches, the current one stays visible.
                    For Each allCtrl As TabControl In Pnl_Main.Controls
                        allCtrl.Visible = False
                        'each all control that's visible is turned off not to clutter thet panel
                    Next
                    'if name selected from teh table by user select is same as control name from table, we will return this control name
                    'because this control can't be visible only when user upticks it from within table.
                    tbCtrl.Visible = True
                    Return tbCtrl

                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matches column 0, the tab control name, and returns column 1, the text shown in the tree.
    ''' With duplicate display texts, the first row wins.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        For Each rws As DataRow In DT_Tables.Rows() 'ok we search each row in config table, if we can find selected acc name from table view
            If rws(0) = tName Then Return rws(1) 'if found with this string, return this string to function
        Next
        Return Nothing 'if not found return nothing
    End Function


    Private Sub ConfigurationTab_Click(sender As Object, e As EventArgs) Handles Me.SelectedIndexChanged

        Dim tbClssNm As TabControl = CType(sender, TabControl)

    End Sub


    Private Sub InitFormControls()

        LoadDeviceFilesForForms()
        AddTabControls()
        LoadTreeviews()
    End Sub

    ''' <summary>
    ''' Load form GUI objects data form app xml file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadDeviceFilesForForms()
        Try
            Dim uploadtabxml As String
            uploadtabxml = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location) + "\DeviceFiles\DK210_en.xml"

            ' The path is relative to the executable. If the file is missing, the error is
            ' shown and the three tables stay Nothing.
            DT_Config.ReadXml(uploadtabxml)                                     'Reads tabeditor xml fiole and assigns it to DataSet object

            DT_Tables = DT_Config.Tables("TableEditor")                         'In dataset object there is already a fuction to extract table names and their members
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub LoadTreeviews()
        If DT_Config.Tables("TableEditor") IsNot Nothing Then TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
    End Sub

    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)

        'Also naming each independant treeview control so form know which treeview is clicked when selected between different treeviews

        TrVw_Configuration.Nodes.Clear()                            'Resetting all the treeviews to refil them with new data
        If dt IsNot Nothing Then                                            'currently table editor is not connected with tables table so the table here is empty

            For Each rw As DataRow In dt.Rows

                Dim parentNode As New TreeNode
                ' Child nodes follow column 3 in order, and AfterSelect later finds their pages by
                ' text.
                Dim AllNodes() As String = rw(3).ToString.Split(",")         'Getting all stored table page names and then adding to treeview
                parentNode.Text = rw(1)                                     'Now again we use a row item from DataTable to express address of such item start to fill treeview

                For x = 0 To CInt(rw(2) - 1)
                    Dim childNode As New TreeNode
                    childNode.Text = AllNodes(x)
                    parentNode.Nodes.Add(childNode)
                Next x
                TrVw_Configuration.Nodes.Add(parentNode)

            Next
        End If
    End Sub


    ''' <summary>
    ''' Here the process that cinfigures all the faceplates and their parenting tabs and controls strarted.
    ''' First all tabs are cleared and created new
    ''' second all tabs are check if they have been given a name in the table editor panel presently selcetd device, this info stored by the device file
    ''' thirdly the maneger trys to find how many tabs there is set to in table editor, then adds this number of tabs as defined before
    ''' then we check if anygroupbox has been added onto this tab if any then we add also in teh same way
    '''  
    ''' we also check all the created controlles now to find by which the compiler gives symbolinc input/output values to device using this file
    ''' they are the fallowing:
    ''' 1)  GroupBoxes includes Group of Grouped Parameters it has 5 more functionalities
    ''' (i)     It also acts as mini form inside a major form for a better way of controlling multi tasks
    ''' (ii)        Functions beter with the backgroundworker process and additioals so it can add "Bisect" and display something while working
    ''' 2)  Parameter Controllers
    ''' (i)     TimerFunctionController     - Contorl parameters with event stripe select semi automatic devices
    ''' (ii)        NumericUpDown           - just a basic numeric up down input control
    ''' (iii)     ComboControl            - Database and Bit input controler
    ''' (iv)        ComboBox                - fully a combo box as list selection
    ''' (v)         DateTimePicker          - displaying input field as date and time
    ''' (vi)        CheckBox                - just a combox for bit input
    ''' (vii)       MaskBoxControl          - masking given values for selected controlers
    ''' (viii)      Label                   - static GUI objects
    ''' (ix)        IPSelectControl         - Control wich can controler ip value selection adapts to changes
    ''' (x)         DeviceController        - main sub control use for DKM 305 or other similar units
    ''' (xi)            User Screen Selector    - controlles the screen navigeition inside the selected device display
    ''' (xii)           InputController unit    - controlles the inputs
    '''     
    ''' during the insert process constants I have used to describe from teh device file database what are the events from datatables without mentioning fixed numbers instead of it: 
    ''' 1) row(1) -> group box name, group boxes name are connected to the tab pages where they have been added
    '''    row(2) -> tab page name, tab pages interpret numbers and they stay as number values basically showing in rows how many tabs there are
    ''' 2) row(3) -> location x coordinate 
    ''' 3) row(4) -> location y coordinate
    ''' 4) row(5) -> width of the control
    ''' 5) row(6) -> height of the control 
    ''' 6) row(7) -> control name combination of tab page name and group name
    ''' 7) row(8) -> controlls className
    ''' 8) row(9) -> controls addresses from device for through communication protocol read and write processes
    ''' 9) row(10) -> controls number of bytes and additional address information between addresses
    ''' 10) row(11) -> display control parameter name        
    ''' 11) row(12) -> Engineering Units like Volts, Degree Celsius, Amper, ....
    ''' then after these the preceeding numbers are dependant on the clss name because they are the standard and open properties what is really necessary to be filled in to 
    ''' build up a device faceplate. in this way Groupboxes need 4 exra while Parameter controls need 8 extra values given to dedicate them to their parent container object
    ''' 
    ''' </summary>
    Private Sub AddTabControls()
        Pnl_Main.Controls.Clear()                           'Remvoving contorls from pnl_main
        ' ParameterControlsList is rebuilt along with the panel. The read and write passes walk
        ' only the controls listed here.
        ParameterControlsList.Clear()                       'removing items from list

        Dim tmpRow As DataRow = DT_Tables.NewRow()          'Create a new datarow <-- we use row to scane through our tabeditor datatable

        For x = 0 To DT_Tables.Rows.Count - 1
            Dim tabCtrl = New TabControl                    'Defining TabControl object
            tmpRow = DT_Tables.Rows(x)                      'Choose xI th row

            tabCtrl.Name = tmpRow(0)                        'assign the data we collected from the datatable   
            tabCtrl.Dock = DockStyle.Fill                   'Make the interface
            tabCtrl.Visible = False
            ' Column 3 must list at least as many comma-separated page names as column 2's count,
            ' or the index fails.
            Dim PageNames() As String = tmpRow(3).ToString.Split(",")
            'Fill up with Tab names
            For tb = 0 To CInt(tmpRow(2) - 1)
                Dim tabpg As New TabPage
                tabpg.BackColor = Color.White
                tabpg.Text = PageNames(tb)
                tabCtrl.TabPages.Add(tabpg)

            Next tb
            ' Tab controls with no pages are never placed on Pnl_Main, so they cannot be selected
            ' from the tree.
            If tmpRow(2) > 0 Then
                AddExistingGroupBoxesToTabControl(tabCtrl)
                Pnl_Main.Controls.Add(tabCtrl)                      ' finally adding tabcontrol onto the pnl_main
            End If

        Next x
        'showing panel
        For Each tbCtrl As TabControl In Pnl_Main.Controls
            ' Only the first tab control added is shown at start.
            tbCtrl.Visible = True
            Exit For
        Next
    End Sub


    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)
        'Get group box name from Tab Editor!
        For Each rw As DataRow In DT_GroupBoxes.Rows
            If rw(1) = tbPage.Name.ToString Then
                Dim grpBx As New GroupBox
                grpBx.Name = rw(0)
                grpBx.Text = rw(7)
                grpBx.Width = CInt(rw(5))
                grpBx.Height = CInt(rw(6))
                grpBx.Left = rw(3)
                grpBx.Top = rw(4)
                grpBx.BackColor = Color.White
                grpBx.Visible = True
                If grpBx.Name = "GrpBx_Communication_Basic_Modbus" Or grpBx.Name = "GrpBx_Communication_IPSettings_User_IP_Mask" Then
                    grpBx.Enabled = False 'We do not need to access those so block them
                End If
                ' The Ethernet IP group is enabled for USB and serial remote links. The disable
                ' branch compares by numeric enum value.
                If grpBx.Name = "GrpBx_Communication_Ethernet_IPAddress" And (MBVariable.ConnectionDataPack.ConnectionType = MainControlModule.ConnectionTypes.USB Or MBVariable.ConnectionDataPack.ConnectionType = MainControlModule.ConnectionTypes.SERIAL) Then
                    grpBx.Enabled = True
                ElseIf grpBx.Name = "GrpBx_Communication_Ethernet_IPAddress" And (MBVariable.ConnectionDataPack.ConnectionType < MainControlModule.ConnectionTypes.USB Or MBVariable.ConnectionDataPack.ConnectionType > MainControlModule.ConnectionTypes.SERIAL) Then
                    grpBx.Enabled = False 'We do not need to access those so block them
                End If
                AddExistingParameterControlsToTabControl(grpBx)
                ' Column 2 is a page index and must be less than the page count of the parent row.
                tbPage.TabPages(CInt(rw(2))).Controls.Add(grpBx)
            End If
        Next
    End Sub


    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        ' Columns used by the control factories: 0 tag list, 1 byte address, 2 data kind, 3 sign,
        ' 4 name, 5 unit or number, 6 class, 7 control name, 8–12 limits, default, ratio and
        ' increment, 13 parent group box, 14/15 position, 18 list or mask.
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(13) = grpBx.Name.ToString Then    'Get Parent Group Box Name
                Select Case rw(6)
                    Case "ComboControl" 'Declare Object Type!
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(rw))
                    Case "ComboBox" 'Declare Object Type!
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(rw))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(rw))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(rw))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(rw))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(rw))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(rw))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(rw))
                    Case "DeviceController"
                        AddParameterControlToSelectedTab(grpBx, Create_DeviceController_FirstTime(rw))
                    Case "Label"
                        AddParameterControlToSelectedTab(grpBx, Create_Label_FirstTime(rw))
                    Case Else
                        ' An unknown class name is skipped, and later rows for this group box
                        ' are still created.
                        Continue For
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every created control must go through here, or the read and write passes never reach it.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub
    Private Function Create_Label_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim lbl As New Label
        With lbl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .Text = tmpRow(4)
            .Width = 90
            .Font = New Font(.Font, FontStyle.Bold)
        End With
        Return lbl
    End Function

    Private Function Create_DeviceController_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim dvctrl As New DK_MultiControls.DK_DeviceControllerD210

        With dvctrl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            ' DeviceNo decides which 26-byte node record this control reads and writes.
            .DeviceNo = Integer.Parse(tmpRow(4))
            .BackColor = Color.White


        End With
        Return dvctrl
    End Function


    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim InputCont As New DK_MultiControls.DK_InputController411
        Dim InputFuncStr() As String = tmpRow(18).ToString.Split(",")
        With InputCont
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = InputFuncStr
            .BackColor = Color.White
        End With
        Return InputCont
    End Function

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim UsScrnSelect As New DK_MultiControls.DK_ScreenSelection
        Dim iAndOnBytes() As UInteger = {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}
        Dim ScreenVars() As String = tmpRow(18).ToString.Split(",")

        With UsScrnSelect
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = ScreenVars
            .BackColor = Color.White
            .SetStringsMask = iAndOnBytes


        End With
        Return UsScrnSelect
    End Function

    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim ccntrl As New DK_MultiControls.DK_ComboControl

        With ccntrl
            .Name = tmpRow(7)                                               'Parameter control object name
            .ParameterUnit = tmpRow(5)                                      'Parameter unit
            .ParameterName = tmpRow(4)                                      'parameter name or value
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                ' Rows not marked "UNSIGNED" take the low limit as column 8 minus &HFFFF.
                .LowLimit = CInt(CLng(tmpRow(8)) - &HFFFFL)
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .UpdateAll()

        End With
        Return ccntrl
    End Function

    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim numcntrlupd As New DK_MultiControls.DK_NumericUpDown
        With numcntrlupd
            .Name = tmpRow(7)                                               'Parameter control object name
            .ParameterUnit = tmpRow(5)                                      'Parameter unit
            .ParameterName = tmpRow(4)                                      'parameter name or value
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CInt(CLng(tmpRow(8)) - &HFFFFL)
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = Color.White
            .UpdateControl()
        End With

        Return numcntrlupd
    End Function
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim cmbx As New DK_MultiControls.DK_ComboBox
        Dim InputFuncStr() As String = tmpRow(18).ToString.Split(",")
        With cmbx
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .UpdateList = InputFuncStr
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = Color.White
            .UpdateAll()

        End With
        Return cmbx
    End Function
    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim ck_bx As New DK_MultiControls.DK_CheckBox

        With ck_bx
            .Name = tmpRow(7)

            ' Ethernet enable is editable only over serial or USB remote links. Other types keep
            ' the default.
            If (.Name = "CK_Cntrl_Comm_Ethernet_Ethernet_Enable") Then
                Select Case MBVariable.ConnectionDataPack.ConnectionType
                    Case MainControlModule.ConnectionTypes.TCPIP
                        .Enabled = False
                    Case MainControlModule.ConnectionTypes.SCADA
                        .Enabled = False
                    Case MainControlModule.ConnectionTypes.SERIAL
                        .Enabled = True
                    Case MainControlModule.ConnectionTypes.USB
                        .Enabled = True
                End Select
            End If

            .ParameterName = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = Color.White
            .UpdateAll()


        End With
        Return ck_bx
    End Function

    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim mskcntrl As New DK_MultiControls.DK_MaskedBoxControl
        With mskcntrl
            If tmpRow(7) = "NM_Cntrl_Comm_Basic_Engine_UniqueID" Or tmpRow(7) = "NM_Cntrl_Comm_Basic_Engine_IMEI" Then .TextReadOnly = True 'we don't want user to be able to change this field because it is an hardware code given from factory
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ChangeMask = tmpRow(18)
            .BackColor = Color.White
            .UpdateControl()

        End With
        Return mskcntrl
    End Function

    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim IPSelCntrlColl As New DK_MultiControls.DK_IPSelectControl

        With IPSelCntrlColl
            .Name = tmpRow(7)                                               'Parameter control object name
            .ParameterName = tmpRow(4)                                      'parameter name or value
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .IPasString = tmpRow(18)                                        'holds ip address mask and gateway addresses seperated with "comma sign"

            .BackColor = Color.White
            .UpdateAll()

        End With

        Return IPSelCntrlColl
    End Function
    Private Function UnLockDevCnfgRdPassWord() As Byte
        Dim ReadResult As Byte = 0
        Try

            ' The unlock is one register write of this value to address 8192 (&H2000). Every read,
            ' write and boot command depends on it returning 1.
            MBVariable.MBRegisterDataVar = 3282                                'Setting password value (dec.)
            MBVariable.SetMBVars(8192, 1, 1)                        'Setting registers for write operation (ONE register 0x2000)                               

            ReadResult = MBVariable.Glb_WriteSingleRegister()                       'Write set password val to org password register
            ' The 100 ms pause always comes after the unlock write, before the caller sends its
            ' next request.
            System.Threading.Thread.Sleep(100)

            If ReadResult = 1 Then
                UnLockDevCnfgRdPassWord = 1
            Else
                UnLockDevCnfgRdPassWord = 0
            End If

        Catch ex As Exception
            UnLockDevCnfgRdPassWord = 0
        End Try
    End Function


    ''' <summary>
    ''' Finding device 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindDevice() As String
        Dim devices As String = ""
        Dim retval As Byte

        Try

            MBVariable.SetMBVars(10609, 3, 1)
            retval = MBVariable.Glb_ReadHoldingRegister

            If retval = 1 Then                                                                ' verificam daca raspunsul este valid
                'Save Connected Device Type Info!                

                Try
                    ' DevTypInfo becomes the three-word header of saved parameter files.
                    ' PrmtrsLoadToPrm checks word 0.
                    MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                    MBVariable.DevTypInfo(1) = MBVariable.MBRdRegBuf(1)
                    MBVariable.DevTypInfo(2) = MBVariable.MBRdRegBuf(2)

                    ' The ID register is shown as four hex digits, which is the text the connect
                    ' routines search for "D210".
                    devices = "Device ID: " & MBVariable.MBRdRegBuf(0).ToString("X4")

                    ' The register is formatted as a whole number with one decimal place. Example:
                    ' 3 gives "3.0". The invariant culture keeps the separator a dot.
                    devices &= " - HW Ver: " & MBVariable.MBRdRegBuf(1).ToString("0.0", CultureInfo.InvariantCulture)

                Catch ex As Exception
                    devices = "Device Not Found"
                End Try

            Else
                devices = "Device Not Found"
            End If

            TlStrpLbl1_DeviceID.Text = devices
            FindDevice = devices
        Catch ex As Exception
            FindDevice = ""
        End Try

    End Function

    Private Function ScadaStart() As Byte
        Try
            ScadaStart = 0

            If MBVariable.ConnectStatus = True Then 'If connected then start scanning timer which is used to monitor the data
                FindDevice()
                ' Timer.Interval must be positive. A zero ScanInterval throws, and the handler
                ' returns 0 with polling not started.
                PollingTimer.Interval = MBVariable.ConnectionDataPack.ScanInterval


                PollCancel = False
                PollStatus = True
                PollingTimer.Enabled = True
                ScanModeActive = True
            Else
                TlStrpLbl1_DataSts.Text = "Please check the connection!"
                ScanModeActive = False
            End If
            ' Remote_Connect disables the read buttons when FirstTimeDataReady is set, and this
            ' re-enables them and clears the flag. Later calls leave the buttons alone.
            If FirstTimeDataReady = True Then
                Me.Btn_RdFrmDev.Enabled = True
                Me.Btn_RdFrmFile.Enabled = True
                FirstTimeDataReady = False
            End If
        Catch ex As Exception
            ScadaStart = 0
        End Try
    End Function
    Public Sub Remote_Connect()

        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case MainControlModule.ConnectionTypes.TCPIP         ' Modbus Over IP
                Remote_TCP_Connect()
            Case MainControlModule.ConnectionTypes.SCADA
                Remote_SCADA_Connect()
            Case MainControlModule.ConnectionTypes.USB
                Remote_USB_Connect()
            Case MainControlModule.ConnectionTypes.SERIAL     ' Serial Modbus Over IP
                Remote_Serial_Connect()
        End Select

        ' Polling starts only when both ConnectStatus and CancelMonitoring are true.
        If (MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring) Then

            If FirstTimeDataReady Then                                        'ı have added this field for the first time data transfer we avoid runtime mistakes 
                Me.Btn_RdFrmDev.Enabled = False
                Me.Btn_RdFrmFile.Enabled = False
            End If

            ScadaStart()
        End If

    End Sub

    Private Sub Remote_TCP_Connect()
        Dim devices As String
        If MBVariable.ConnectStatus = True Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring


            devices = FindDevice()                                        'ı have added this field for the first time data transfer we avoid runtime mistakes 
            ' FindDevice formats the ID with X4, so a device reporting &HD210 contains "D210". Any
            ' other device leaves the buttons cleared.
            If InStr(devices, "D210", CompareMethod.Binary) Then
                SetMainFrmBtn()                                 'we adjust the event according to ı/o selection

                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else

                ClrMainFrmBtn()                                 'if the choose device is not the device for this window, connection do not take place
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()                                     'if system failed to connect then disable buttons.
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub

    Private Sub Remote_SCADA_Connect()
        Dim devices As String
        If MBVariable.ConnectStatus = True Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring


            devices = FindDevice()                                        'ı have added this field for the first time data transfer we avoid runtime mistakes 
            If InStr(devices, "D210", CompareMethod.Binary) Then
                SetMainFrmBtn()                                 'we adjust the event according to ı/o selection
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                ClrMainFrmBtn()                                 'if the choose device is not the device for this window, connection do not take place
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()                                     'if system failed to connect then disable buttons.
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub


    Private Sub Remote_USB_Connect()
        Dim devices As String
        If MBVariable.ConnectStatus = True Then

            RequestPending = False
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

            devices = FindDevice()                                        'ı have added this field for the first time data transfer we avoid runtime mistakes 
            If InStr(devices, "D210", CompareMethod.Binary) Then
                SetMainFrmBtn()                                 'we adjust the event according to ı/o selection
                BtMdTlStrpMnItm.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(2)
            Else
                ClrMainFrmBtn()                                 'if the choose device is not the device for this window, connection do not take place
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()                                     'if system failed to connect then disable buttons.
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
        ' This line runs after both branches, so over USB the boot item is enabled even when no
        ' matching device was found.
        BtMdTlStrpMnItm.Enabled = True
    End Sub

    Private Sub Remote_Serial_Connect()
        Dim devices As String
        ' Unlike the other connect routines, the serial one sets these flags before checking
        ' ConnectStatus, and it leaves the boot item untouched.
        RequestPending = False
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring

        If MBVariable.ConnectStatus = True Then


            devices = FindDevice()                                        'ı have added this field for the first time data transfer we avoid runtime mistakes 
            If InStr(devices, "D210", CompareMethod.Binary) Then
                SetMainFrmBtn()                                 'we adjust the event according to ı/o selection
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(0)
            Else
                ClrMainFrmBtn()                                 'if the choose device is not the device for this window, connection do not take place
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()                                     'if system failed to connect then disable buttons.
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub


    Private Sub SetMainFrmBtn()                                           'Level 1 Controll
        Me.Btn_RdFrmDev.Enabled = True
        ' Write To Device is offered on connect only after a parameter file has loaded
        ' successfully, which sets DeviceIsWriteable.
        If DeviceIsWriteable = True Then Me.Btn_WrToDev.Enabled = True           'if user selected a backup file and its parameters uploadet then make write buttons available  :"D
    End Sub

    Private Sub ClrMainFrmBtn()
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_WrToDev.Enabled = False

        Me.BtMdTlStrpMnItm.Enabled = False

        MBVariable.SimButEnb = False                                'Disable Simulation Interface

        Me.TlStrpLbl2_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)
        Me.TlStrpLbl4_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)

        Me.TlStrpLbl6_ConSts.BackgroundImage = MBVariable.PrgStsLedImg(0)


    End Sub
    Public Sub Form_StopPollTimer()
        If PollingTimer.Enabled = True Then                                    ' stop polling during connection cut
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub


    Private Sub ReadUniqIDIMEIFromDevice()
        Dim ReadCode As Integer = 0

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReadCode = UnLockDevCnfgRdPassWord()                                                             'Checks the availibility of password and permission to communicate with device.

        If ReadCode = 1 Then

            ' The read buffer is cleared first so that any part the device does not return
            ' converts as zeros, not as data from the previous read.
            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            ' 14 × 1 = 14 registers, which fill bytes 0–27 of D210_ConfigBuffer3. Register 14 was
            ' cleared just above, so bytes 28–29 read as zero.
            MBVariable.SetMBVars(&H2D46, 14, 1)

            SetPrgrssBrVal(True, 14, 1)
            TlStrp_ReadState.Text = "Reading Unique ID-IMEI"
            ReadSequenceSuccesfullyDone = False

            ReadCode = MBVariable.Glb_ReadHoldingRegister
            If ReadCode = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"

                SetPrgrssBrVal(False, 64, 32)
                ConvertParametersToByte_3()                                         'We read as integer then convert to byte stream
                UpdateParametersGUIObjects_3(ParameterReadWriteOperation.Read)      '//////////// This is the definite loading point of data to screen  ///////////
            Else
                TlStrp_ReadState.Text = "Read Fail"
                SetPrgrssBrVal(False, 64, 32)

            End If
        End If
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub


    Private Sub ReadAllNodesFromDevice()
        Dim ReadCode As Integer = 0

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReadCode = UnLockDevCnfgRdPassWord()                                                             'Checks the availibility of password and permission to communicate with device.

        If ReadCode = 1 Then

            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            ' 66 × 13 = 858, and 66 node records of 26 bytes are 1716 bytes, which is 858
            ' registers as unpacked by ConvertParametersToByte_2. Record 66 is the last DeviceNo
            ' with its own interface code in SaveParameterToBuffer_DC.
            MBVariable.SetMBVars(&HA000, 66, 13)


            SetPrgrssBrVal(True, 66, 13)
            TlStrp_ReadState.Text = "Reading Nodes from devices"
            ReadSequenceSuccesfullyDone = False

            ReadCode = MBVariable.Glb_ReadHoldingRegister
            If ReadCode = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"

                SetPrgrssBrVal(False, 64, 32)
                ConvertParametersToByte_2()                                         'We read as integer then convert to byte stream
                UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)      '//////////// This is the definite loading point of data to screen  ///////////
            Else
                TlStrp_ReadState.Text = "Read Fail"
                SetPrgrssBrVal(False, 64, 32)
            End If
        End If
        If ReadCode = 1 Then
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Else
            Set_ReadWriteButtons(ReadWriteButtonsState.JustRead)
        End If
    End Sub


    Private Sub ReadFromDevice()
        Dim ReadCode As Integer = 0

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ReadCode = UnLockDevCnfgRdPassWord()                                                             'Checks the availibility of password and permission to communicate with device.

        If ReadCode = 1 Then

            Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
            ' 64 × 32 = 2048, which matches the 2048 registers ConvertParametersToByte unpacks
            ' into the 4096-byte DK411_ConfigBuffer.
            MBVariable.SetMBVars(0, 64, 32)

            SetPrgrssBrVal(True, 64, 32)
            TlStrp_ReadState.Text = "Read Started"
            ReadSequenceSuccesfullyDone = False

            ReadCode = MBVariable.Glb_ReadHoldingRegister
            If ReadCode = 1 Then
                TlStrp_ReadState.Text = "Read Successfull"

                SetPrgrssBrVal(False, 64, 32)
                ConvertParametersToByte()                                         'We read as integer then convert to byte stream
                UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)      '//////////// This is the definite loading point of data to screen  ///////////
            Else
                TlStrp_ReadState.Text = "Read Fail"
                SetPrgrssBrVal(False, 64, 32)
            End If
        End If
        If ReadCode = 1 Then
            Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
        Else
            Set_ReadWriteButtons(ReadWriteButtonsState.JustRead)
        End If

    End Sub


    Private Sub WriteToDevice_2()
        Dim WriteCode As Integer

        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        WriteCode = UnLockDevCnfgRdPassWord()

        ' The GUI values are copied to the buffer and to MBWrRegBuf before the unlock result is
        ' checked. The buffers therefore hold the edited values even when nothing is sent.
        UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Write)
        ConvertParametersToInt_2()                       'We read as integer then convert to byte stream


        If WriteCode = 1 Then

            ' The node write uses 64 × 14 = 896 against the read's 66 × 13 = 858. The extra part
            ' comes from D210_ConfigBuffer2 beyond byte 1716, which node reads leave at zero.
            MBVariable.SetMBVars(&HA000, 64, 14)   'We MUST read any parameterfrom device to get it with a read command and check all of them one by one,
            SetPrgrssBrVal(True, 64, 14, 1, 1)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False

            WriteCode = (MBVariable.Glb_WriteMultiRegister())
            If WriteCode = 1 Then           'This function check if we received a response from device and if Flares read what was written firstly checks their length then byte by byte 

                TlStrp_ReadState.Text = "Write Successfull"

                SetPrgrssBrVal(False, 64, 32)
            Else
                TlStrp_ReadState.Text = "Write Fail"
                SetPrgrssBrVal(False, 64, 32)
            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub
    Private Sub WriteToDevice()
        Dim WriteCode As Integer

        Main_TabLeft.Enabled = False
        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        WriteCode = UnLockDevCnfgRdPassWord()
        ' This step copies GUI edits into DK411_ConfigBuffer. Write To File does the same before
        ' saving that buffer.
        UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
        ConvertParametersToInt()                       'We read as integer then convert to byte stream


        If WriteCode = 1 Then

            MBVariable.SetMBVars(0, 64, 32)   'We MUST read any parameterfrom device to get it with a read command and check all of them one by one,
            SetPrgrssBrVal(True, 64, 32, 1, 1)
            TlStrp_ReadState.Text = "Write Started"
            ReadSequenceSuccesfullyDone = False

            WriteCode = (MBVariable.Glb_WriteMultiRegister())
            If WriteCode = 1 Then           'This function check if we received a response from device and if Flares read what was written firstly checks their length then byte by byte 

                TlStrp_ReadState.Text = "Write Successfull"

                SetPrgrssBrVal(False, 64, 32)
            Else
                TlStrp_ReadState.Text = "Write Fail"
                SetPrgrssBrVal(False, 64, 32)
            End If
        End If
        Main_TabLeft.Enabled = True
        Set_ReadWriteButtons(ReadWriteButtonsState.AllAvaible)
    End Sub

    Private Sub LoadParameterFromBuffer_DC(ByVal control As Control)

        Try

            Dim DCCntrl As DK_MultiControls.DK_DeviceControllerD210 = CType(control, DK_MultiControls.DK_DeviceControllerD210)
            Dim tmpVal As UInt16
            Dim tmpVaLowHigh As UInt16
            Dim tmpValLowHigh As UInt16

            Dim convertRes As String
            Dim devTyp As Integer = 0
            Dim btstreambuf As Byte

            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim modDevRegAddr As Integer
                    ' Each connected node has a fixed 26-byte record, at (DeviceNo - 1) × 26.
                    ' Example: DeviceNo 3 starts at byte 52. Offsets are +0 interface, +1 baud, +2
                    ' node, +3..+18 serial, +19 protocol, +20/+21 type low/high, +22..+25 zero.
                    modDevRegAddr = CInt((DCCntrl.DeviceNo - 1) * 26)

                    btstreambuf = Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr))
                    DCCntrl.InterfaceTypes = Convert.ToInt32((btstreambuf))
                    btstreambuf = Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr + 1))
                    DCCntrl.BaudRate = Convert.ToInt32((btstreambuf))
                    btstreambuf = Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr + 2))
                    DCCntrl.Node = Convert.ToInt32(btstreambuf)

                    Dim CharArry(0 To 15) As Char
                    Dim cntr As Integer = 0
                    For cntr = 0 To 15
                        ' The 16 serial bytes are read back as they stand, so the "-" padding
                        ' added on save shows up in the control.
                        CharArry(cntr) = ChrW(D210_ConfigBuffer2(modDevRegAddr + 3 + cntr))
                    Next
                    DCCntrl.Serial = New String(CharArry)


                    btstreambuf = Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr + 19))
                    DCCntrl.Protocol = Convert.ToInt32(btstreambuf)

                    tmpVal = Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr + 20))
                    tmpVaLowHigh = CUInt(Convert.ToUInt16(D210_ConfigBuffer2(modDevRegAddr + 21)) << 8)
                    tmpValLowHigh = tmpVaLowHigh Or tmpVal
                    convertRes = Hex$(tmpValLowHigh)
                    ' Hex$ drops leading zeros, so the text is padded to four digits to match the
                    ' dictionary values. Example: &H14 becomes "14" and then "0014", which is key
                    ' 20. Zero stays "0", which matches key 0.
                    If convertRes.Length = 3 Then
                        convertRes = "0" + convertRes
                    ElseIf convertRes.Length = 2 Then
                        convertRes = "00" + convertRes
                    ElseIf convertRes.Length = 1 Then
                        If convertRes <> "0" Then convertRes = "000" + convertRes
                    End If


                    devTyp = 0
                    If convertRes = "B" Then
                        DCCntrl.DeviceType = Convert.ToInt32(&HB)
                    Else

                        For Each itm As Integer In dictDeviceType.Keys
                            If dictDeviceType(itm) = convertRes Then
                                devTyp = itm
                                Exit For
                            End If
                            ' The key whose value is "000B" is remembered as the loop passes it. A
                            ' code with no dictionary entry therefore ends up as that key whatever
                            ' the enumeration order, while an exact match still wins because it
                            ' exits the loop.
                            If dictDeviceType(itm) = "000B" Then devTyp = itm
                        Next

                        DCCntrl.DeviceType = Convert.ToInt32(devTyp)



                    End If

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_IC(ByVal control As Control)
        Try

            Dim ICCntrl As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
            Dim tmpVal As UInt16
            Dim tmpVaLowHigh As UInt16
            Dim tmpValLowHigh As UInt16
            'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then

                    Dim dtCellVal() As String = rw(0).ToString.Split(",")
                    Dim tmpPrmtrAddr As Integer = rw(1)
                    Dim tmpPrmtrInternalAddr As Integer = GetParameterAddress(dtCellVal(1))

                    ' The configuration word is stored low byte first, like bytesToInt.
                    tmpVal = Convert.ToUInt16(DK411_ConfigBuffer(tmpPrmtrAddr))
                    tmpVaLowHigh = CUInt(Convert.ToUInt16(DK411_ConfigBuffer(tmpPrmtrAddr + 1)) << 8)
                    tmpValLowHigh = tmpVaLowHigh Or tmpVal

                    ICCntrl.ReadParamterConfigValue = tmpValLowHigh 'Send New value to control!
                    Dim tmp As Integer = ICCntrl.IsInputStringSelected
                    If tmp > -1 Then
                        ' Each input's user text is 22 bytes, stored at the ParameterCollection
                        ' address plus the selection index × 22. Example: base 1000 and index 2
                        ' give 1044.
                        tmpPrmtrInternalAddr += (tmp * 22)
                        Dim CharArry(0 To 21) As Char
                        Dim cntr As Integer = 0
                        For cntr = 0 To 21
                            CharArry(cntr) = ChrW(DK411_ConfigBuffer(tmpPrmtrInternalAddr + cntr))
                        Next
                        ICCntrl.GetUserString = CharArry    'Send length 22 to control, it will decide what to read!
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_USS(ByVal control As Control)
        Try

            Dim UsScrnSelect As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)

            'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpPrmtrAddr As Integer = rw(1)

                    Dim ScreenVars(47) As Integer
                    Dim cntr As Integer = 0
                    ' 48 screen bytes start one byte after the row address. Example: address 200
                    ' covers bytes 201–248, and byte 200 is skipped.
                    For tmpPrmtrAddr1 = tmpPrmtrAddr + 1 To tmpPrmtrAddr + 1 + 47
                        ScreenVars(cntr) = DK411_ConfigBuffer(tmpPrmtrAddr1)
                        cntr += 1
                    Next

                    UsScrnSelect.ReadParameterValue2 = ScreenVars
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_ISC(ByVal control As Control)
        Try

            Dim IPSelCntrl As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)


            'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then            ' Search for appropriate control name 
                    Dim tmpPrmtrAddr As Integer = rw(1)
                    ' The four IP bytes are kept in buffer order, with no byte swap.
                    Dim tmp(3) As Byte
                    tmp(0) = DK411_ConfigBuffer(tmpPrmtrAddr)
                    tmp(1) = DK411_ConfigBuffer(tmpPrmtrAddr + 1)
                    tmp(2) = DK411_ConfigBuffer(tmpPrmtrAddr + 2)
                    tmp(3) = DK411_ConfigBuffer(tmpPrmtrAddr + 3)
                    IPSelCntrl.ByteValue = tmp

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_CC(ByVal control As Control)

        Try
            Dim ComboCntrl As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpAddress As Integer = rw(1)
                    Dim retVal As Integer = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
                    ' A signed row (as Create_ComboControl_FirstTime builds it) holds words above
                    ' 32767 as negatives.
                    If rw(3) <> "UNSIGNED" AndAlso retVal > 32767 Then retVal -= 65536
                    ComboCntrl.ReadValue = retVal
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadParameterFromBuffer_NC(ByVal control As Control)
        Try

            Dim NumCntlrUpdwn As DK_MultiControls.DK_NumericUpDown = CType(control, DK_MultiControls.DK_NumericUpDown)
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpAddress As Integer = rw(1)
                    Dim retVal As Integer = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
                    If rw(3) <> "UNSIGNED" AndAlso retVal > 32767 Then retVal -= 65536
                    'Because of onvChange event method of the control we need a special filtering to not get errors
                    'Event will make a change in the font color and display problems if contorl see a value less than low limit
                    'this happens when u set high ampers to default F4 values 400 if other values depending on the value you have read.

                    Try
                        NumCntlrUpdwn.ReadValue = retVal
                    Catch ex As Exception
                        ' A value the control rejects is reported with the parameter name from
                        ' column 4, and the loop goes on to the next row.
                        MessageBox.Show(rw(4) & " -->" & vbNewLine & ex.Message)
                    End Try
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_CK(ByVal control As Control)
        Try

            Dim CkCntrl As DK_MultiControls.DK_CheckBox = CType(control, DK_MultiControls.DK_CheckBox)
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpAddress As Integer = rw(1)
                    Dim bitVal As Integer
                    Dim retVal As Integer
                    If rw(2).ToString.Contains("BIT") Then

                        bitVal = GetBitValue(rw(2))
                        ' BytesToUshort puts the byte at tmpAddress in the high half, unlike
                        ' bytesToInt. Example: buffer bytes 01 80 give &H0180, so "_BIT8d" tests
                        ' bit 0 of the byte at tmpAddress and "_BIT7d" tests the top bit of the
                        ' next byte.
                        Dim tmpUShort As UShort = BytesToUshort(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
                        'Return Value for Bit Operator! 0 = false / 1 = true
                        retVal = GetBitParameterValue(tmpUShort, bitVal)
                        CkCntrl.ParameterValue = retVal

                    Else
                        retVal = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
                        CkCntrl.ParameterValue = retVal
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_CB(ByVal control As Control)
        Try

            Dim cmbCntrl As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpAddress As Integer = rw(1)

                    Dim retVal As Integer = bytesToInt(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))
                    cmbCntrl.ReadValue = retVal
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)

        Try

            Dim MskCntrl As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)
            For Each rw As DataRow In DT_ParameterControls.Rows
                If rw(7) = control.Name Then
                    Dim tmpAddress As Integer = rw(1)

                    If rw(2).ToString.Contains("_BX_CHAR") Then

                        Dim StrToPass As String = ""
                        If rw(7) = "MK_Cntrl_Comm_GSM_APN_Name" Then

                            ' The first 16 characters come from the row address and the rest from
                            ' byte 1510, the second location SaveParameterFromBuffer_MK writes.
                            StrToPass = GetCharArrayFromBufferForAPNName(DK411_ConfigBuffer, tmpAddress, 1510, 16, CInt(rw(9)) - 16)
                        Else
                            StrToPass = GetCharArrayFromBuffer(DK411_ConfigBuffer, tmpAddress, rw(9))
                        End If
                        MskCntrl.ReadValue = StrToPass
                    ElseIf rw(2).ToString = "_BYTE" Then
                        Dim tmpString As String = ""
                        If rw(0) = "aUniqID" Then      'This is the address of Unique ID!
                            'Now read 12 Bytes and fill string!
                            For i = 0 To 12

                                ' i runs from 0 to 12, so 13 bytes become 26 hex digits, each
                                ' zero-padded. Example: &H0A gives "0A". The x format has no
                                ' effect on a string argument, so the digits stay in the upper
                                ' case Hex returns.
                                If D210_ConfigBuffer3(i) < &H10 Then tmpString &= "0"
                                tmpString &= String.Format("{0:x}", (Hex(D210_ConfigBuffer3(i))))

                            Next
                        ElseIf rw(0) = "aIMEI" Then '' This is the start address of IMEI
                            ' VB array bounds are upper bounds, so the array has column 9 + 1
                            ' elements. Entries past the 15 copied bytes (12 to 26) stay 0 and are
                            ' included in the ASCII string.
                            Dim tmpBtValue(rw(9)) As Byte
                            Dim sndCntr As Integer = 0
                            For x = 12 To 26 'IMEI ends at 26
                                tmpBtValue(sndCntr) = D210_ConfigBuffer3(x)
                                sndCntr += 1
                            Next
                            tmpString = System.Text.Encoding.ASCII.GetString(tmpBtValue)

                        End If

                        MskCntrl.ReadValue = tmpString
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveParameterToBuffer_DC(ByVal control As Control)

        Dim DCCntrl As DK_MultiControls.DK_DeviceControllerD210 = CType(control, DK_MultiControls.DK_DeviceControllerD210)

        Dim convertRes As String
        Dim tmpbtstreambuf As Byte = 0
        Dim btstreambuf As Byte = 0

        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim modDevRegAddr As Integer
                modDevRegAddr = (DCCntrl.DeviceNo - 1) * 26
                Dim y As Integer = DCCntrl.DeviceNo

                ' The interface byte is derived from DeviceNo only; the control's InterfaceTypes
                ' value is not written back. Numbers 1–32 give 1, 33–64 give 2, 65 gives 5, 66
                ' gives 3, and anything else gives 0.
                If y > 0 And y < 33 Then
                    tmpbtstreambuf = 1
                ElseIf y > 32 And y < 65 Then
                    tmpbtstreambuf = 2
                ElseIf y = 65 Then
                    tmpbtstreambuf = 5
                ElseIf y = 66 Then
                    tmpbtstreambuf = 3
                Else
                    tmpbtstreambuf = 0
                End If


                D210_ConfigBuffer2(modDevRegAddr) = CType(tmpbtstreambuf, Byte)

                tmpbtstreambuf = DCCntrl.BaudRate
                D210_ConfigBuffer2(modDevRegAddr + 1) = CType(tmpbtstreambuf, Byte)                                           'Baud Rate

                tmpbtstreambuf = DCCntrl.Node                                                                       'Node Check!
                D210_ConfigBuffer2(modDevRegAddr + 2) = CType(tmpbtstreambuf, Byte)

                Dim CharArry(0 To 15) As Char
                CharArry = DCCntrl.Serial


                Dim asclWidth As Integer

                ' The serial is padded with "-" to 16 characters. Only characters 0–15 are stored,
                ' so longer text is cut. Example: "AB12" is stored as "AB12------------". Each
                ' character code must fit CByte, 0–255.
                If CharArry.Length < 16 Then
                    asclWidth = 16 - CharArry.Length
                    For i = 1 To asclWidth
                        CharArry = (New String(CharArry) & "-")
                    Next
                End If

                For cntr = 0 To 15

                    D210_ConfigBuffer2(modDevRegAddr + 3 + cntr) = CByte(AscW(CharArry(cntr)))
                Next

                tmpbtstreambuf = DCCntrl.Protocol                                                                       'Protocol Check! currently it is then søater protocol
                D210_ConfigBuffer2(modDevRegAddr + 19) = CType(tmpbtstreambuf, Byte)

                Dim devtype As UShort
                devtype = DCCntrl.DeviceType

                convertRes = ""
                Dim tmpVal1 As Byte = 0
                Dim tmpVal2 As Byte = 0

                ' Values shorter than four characters, such as "0" for keys 0 and 65535, store a
                ' zero type word.
                If dictDeviceType(CInt(devtype)) Is Nothing Or dictDeviceType(CInt(devtype)).Length < 4 Then
                    tmpVal1 = 0
                    tmpVal2 = 0

                Else
                    convertRes = dictDeviceType(CInt(devtype))
                    ' The four-digit type text is split into two hex bytes, with the low byte
                    ' stored first. Example: "D109" stores &H09 at +20 and &HD1 at +21. That is
                    ' the order LoadParameterFromBuffer_DC joins back.
                    Dim dVar1 As String = convertRes.Substring(2, 2)
                    Dim dVar2 As String = convertRes.Substring(0, 2)

                    tmpVal1 = Convert.ToInt32(dVar1, 16)
                    tmpVal2 = Convert.ToInt32(dVar2, 16)


                End If
                D210_ConfigBuffer2(modDevRegAddr + 20) = CType(tmpVal1, Byte)
                D210_ConfigBuffer2(modDevRegAddr + 21) = CType(tmpVal2, Byte)
                D210_ConfigBuffer2(modDevRegAddr + 22) = CType(0, Byte)
                D210_ConfigBuffer2(modDevRegAddr + 23) = CType(0, Byte)
                D210_ConfigBuffer2(modDevRegAddr + 24) = CType(0, Byte)
                D210_ConfigBuffer2(modDevRegAddr + 25) = CType(0, Byte)
            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)

        Dim ICCntrl As DK_MultiControls.DK_InputController411 = CType(control, DK_MultiControls.DK_InputController411)
        Dim tmpVal As UInt16
        Dim tmpLowVal As UInt16
        Dim tmpHighVal As UInt16

        'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then

                Dim dtCellVal() As String = rw(0).ToString.Split(",")
                Dim tmpPrmtrAddr As Integer = rw(1)
                ' Column 0 must hold at least two comma-separated parts, and the second names a
                ' ParameterCollection row.
                Dim tmpPrmtrInternalAddr As Integer = GetParameterAddress(dtCellVal(1))

                tmpVal = ICCntrl.ReadParamterConfigValue
                tmpLowVal = CByte(tmpVal And &HFF)
                tmpHighVal = CByte((tmpVal >> 8) And &HFF)
                DK411_ConfigBuffer(tmpPrmtrAddr) = CType(tmpLowVal, Byte)
                DK411_ConfigBuffer(tmpPrmtrAddr + 1) = CType(tmpHighVal, Byte)

                Dim i As Integer = ICCntrl.IsInputStringSelected
                If i > -1 Then
                    ' Same layout as the load side: 22 bytes per index from the
                    ' ParameterCollection address. Only as many bytes as GetUserString returns are
                    ' written.
                    tmpPrmtrInternalAddr += (i * 22)
                    Dim CharArry() As Char = ICCntrl.GetUserString
                    For cntr = 0 To CharArry.Length - 1
                        DK411_ConfigBuffer(tmpPrmtrInternalAddr + cntr) = CByte(AscW(CharArry(cntr)))
                    Next
                End If

            End If
        Next
    End Sub


    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim UsScrnSelect As DK_MultiControls.DK_ScreenSelection = CType(control, DK_MultiControls.DK_ScreenSelection)
        'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim tmpPrmtrAddr As Integer = rw(1)

                Dim ScreenVars() As Integer = UsScrnSelect.ReadParameterValue2
                ' Writes the same 48 bytes the load side reads, from address + 1.
                For tmpPrmtrAddr1 = 0 To 47
                    DK411_ConfigBuffer(tmpPrmtrAddr + 1 + tmpPrmtrAddr1) = CType(ScreenVars(tmpPrmtrAddr1), Byte)
                Next
            End If
        Next
    End Sub


    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim ComboCntrl As DK_MultiControls.DK_ComboControl = CType(control, DK_MultiControls.DK_ComboControl)
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim tmpAddress As Integer = rw(1)
                Dim retVal() As Byte = IntToByte(ComboCntrl.ReadValue)
                DK411_ConfigBuffer(tmpAddress) = retVal(0)
                DK411_ConfigBuffer(tmpAddress + 1) = retVal(1)
            End If

        Next
    End Sub

    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)

        Dim IPSelCntrl As DK_MultiControls.DK_IPSelectControl = CType(control, DK_MultiControls.DK_IPSelectControl)

        'Note: This block must be run under a loop that sequentially get the value of Appropriate GUI Controls Name and Location From DataTable
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then                        ' Find Appropriate control name at table
                Dim tmpPrmtrAddr As Integer = rw(1)             'Select base address

                Dim tmp() As Byte = IPSelCntrl.ByteValue        'Get IP Address
                DK411_ConfigBuffer(tmpPrmtrAddr) = tmp(0)       'Fill memory locations with ip data
                DK411_ConfigBuffer(tmpPrmtrAddr + 1) = tmp(1)
                DK411_ConfigBuffer(tmpPrmtrAddr + 2) = tmp(2)
                DK411_ConfigBuffer(tmpPrmtrAddr + 3) = tmp(3)


            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim NumCntrlUpd As DK_MultiControls.DK_NumericUpDown = CType(control, DK_MultiControls.DK_NumericUpDown)
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim tmpAddress As Integer = rw(1)
                Dim retVal() As Byte = IntToByte(NumCntrlUpd.ReadValue)
                DK411_ConfigBuffer(tmpAddress) = retVal(0)
                DK411_ConfigBuffer(tmpAddress + 1) = retVal(1)

            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim CkCntrl As DK_MultiControls.DK_CheckBox = CType(control, DK_MultiControls.DK_CheckBox)
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim tmpAddress As Integer
                Dim tmp As Integer 'Normal integer the bit will be set in SetClearBIT()
                Dim bitval As Integer
                Dim tmpUShort As UShort

                tmpAddress = rw(1)
                If rw(2).ToString.Contains("BIT") Then
                    'Get BitValue and update new value!

                    bitval = GetBitValue(rw(2))

                    'Read value add change the bit that is chamged with help of BitVal!
                    tmp = CkCntrl.ParameterValue
                    tmpUShort = BytesToUshort(DK411_ConfigBuffer(tmpAddress), DK411_ConfigBuffer(tmpAddress + 1))

                    ' The check box holds one bit of a 16-bit word. The word is read from the
                    ' buffer, one bit is changed, and the word is put back. This keeps the other
                    ' 15 bits that share the two bytes.
                    SetClearBIT(tmpUShort, tmp, bitval) 'tmpUShort is passed ByRef and updated
                    Dim retVal() As Byte = IntToByte(tmpUShort)
                    ' The bytes go back in the reverse of IntToByte's order, mirroring
                    ' BytesToUshort. Example: buffer bytes 01 80 give &H0180, and they are written
                    ' back as 01 80. Changing either side alone would move every bit parameter to
                    ' the other byte.
                    DK411_ConfigBuffer(tmpAddress) = retVal(1)
                    DK411_ConfigBuffer(tmpAddress + 1) = retVal(0)
                Else
                    Dim retVal() As Byte = IntToByte(CkCntrl.ParameterValue)
                    DK411_ConfigBuffer(tmpAddress) = retVal(0)
                    DK411_ConfigBuffer(tmpAddress + 1) = retVal(1)
                End If

            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim cmbCntrl As DK_MultiControls.DK_ComboBox = CType(control, DK_MultiControls.DK_ComboBox)
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim tmpAddress As Integer = rw(1)
                Dim bitVal() As Byte = IntToByte(cmbCntrl.ReadValue)
                DK411_ConfigBuffer(tmpAddress) = bitVal(0)
                DK411_ConfigBuffer(tmpAddress + 1) = bitVal(1)
            End If
        Next
    End Sub

    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)

        Dim MskCntrl As DK_MultiControls.DK_MaskedBoxControl = CType(control, DK_MultiControls.DK_MaskedBoxControl)
        For Each rw As DataRow In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                'We Don't want to upload UniqID and IMEI Registers!
                'Because they are already given along with produts,they shouldn't be changed ministry 
                If rw(0) <> "aUniqID" Or rw(0) <> "aIMEI" Then

                    Dim tmpAddress As Integer = rw(1)


                    ' Only "_BX_CHAR" rows are written back. "_BYTE" rows, such as the unique ID
                    ' and IMEI, are left in the buffer exactly as read.
                    If rw(2).ToString.Contains("_BX_CHAR") Then
                        Dim Str As String = MskCntrl.ReadValue

                        'We should check if the string length is enough for the control or prm file!
                        If Str.Length < rw(9) Then
                            ' Text shorter than column 9's length is padded with "-". Example:
                            ' length 10 and "abc" give "abc-------". Longer text is not cut in the
                            ' non-APN branch.
                            Dim mx As Integer = rw(9) - Str.Length
                            For x = 0 To mx - 1
                                Str = Str & "-"
                            Next x
                        End If

                        If rw(7) = "MK_Cntrl_Comm_GSM_APN_Name" Then
                            'For APN Name Control!
                            'We need to split the name into 2 parts!
                            Dim CharArry(Str.Length - 1) As Char
                            ' The APN is stored in two places: the first 16 characters at the row
                            ' address and characters 16–21 at byte 1510. The read side fetches
                            ' column 9 minus 16 characters from 1510, so the two sides match when
                            ' column 9 is 22.
                            For cntr = 0 To 15
                                CharArry(cntr) = Str(cntr)
                                DK411_ConfigBuffer(tmpAddress + cntr) = CByte(AscW(CharArry(cntr)))
                            Next
                            'Now get second part to buffer!
                            For cntr = 0 To 5
                                CharArry(16 + cntr) = Str(16 + cntr)
                                DK411_ConfigBuffer(1510 + cntr) = CByte(AscW(CharArry(16 + cntr)))
                            Next
                        Else
                            'We save value to buffer!
                            Dim CharArry(Str.Length - 1) As Char
                            For cntr = 0 To Str.Length - 1
                                CharArry(cntr) = Str(cntr)
                                DK411_ConfigBuffer(tmpAddress + cntr) = CByte(AscW(CharArry(cntr)))
                            Next

                        End If


                    End If

                End If
            End If
        Next
    End Sub

    Private Sub UpdateParametersGUIObjects_3(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            'GUI to memory

            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    ' Only these two masked controls take data from D210_ConfigBuffer3. Their
                    ' names must match the names given in Create_MaskedControl_FirstTime.
                    If control.Name = "NM_Cntrl_Comm_Basic_Engine_UniqueID" Or control.Name = "NM_Cntrl_Comm_Basic_Engine_IMEI" Then LoadParameterFromBuffer_MK(control)
                End If

            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            'Memory To GUI
            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then SaveParameterFromBuffer_MK(control)

            Next
        End If

    End Sub


    Private Sub UpdateParametersGUIObjects_2(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            'GUI to memory

            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_DeviceControllerD210 Then
                    LoadParameterFromBuffer_DC(control)
                End If

            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            'Memory To GUI
            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_DeviceControllerD210 Then SaveParameterToBuffer_DC(control)
            Next
        End If
    End Sub


    Private Sub UpdateParametersGUIObjects(ByVal operation As ParameterReadWriteOperation)
        If operation = ParameterReadWriteOperation.Read Then
            'GUI to memory
            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then : LoadParameterFromBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then : LoadParameterFromBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then : LoadParameterFromBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then : LoadParameterFromBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then
                    Dim tmp As String = control.Name
                    ' The unique ID and IMEI are skipped here and filled only by
                    ' UpdateParametersGUIObjects_3. That pass reads D210_ConfigBuffer3, not
                    ' DK411_ConfigBuffer.
                    If tmp <> "NM_Cntrl_Comm_Basic_Engine_UniqueID" Then
                        If tmp <> "NM_Cntrl_Comm_Basic_Engine_IMEI" Then LoadParameterFromBuffer_MK(control)
                    End If
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then : LoadParameterFromBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then : LoadParameterFromBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then : LoadParameterFromBuffer_IC(control)
                End If
            Next
        ElseIf operation = ParameterReadWriteOperation.Write Then
            'Memory To GUI
            For Each control As Control In ParameterControlsList

                If TypeOf control Is DK_MultiControls.DK_IPSelectControl Then : SaveParameterToBuffer_ISC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_CheckBox Then : SaveParameterToBuffer_CK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboBox Then : SaveParameterToBuffer_CB(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ComboControl Then : SaveParameterToBuffer_CC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_MaskedBoxControl Then : SaveParameterFromBuffer_MK(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_NumericUpDown Then : SaveParameterToBuffer_NC(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_ScreenSelection Then : SaveParameterToBuffer_USS(control)
                ElseIf TypeOf control Is DK_MultiControls.DK_InputController411 Then : SaveParameterToBuffer_IC(control)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The first argument is the high byte, the reverse of bytesToInt. Example: (&amp;H12,
    ''' &amp;H34) gives &amp;H1234. The bit load and save paths depend on this order.
    ''' </summary>
    Private Function BytesToUshort(ByVal val1 As Byte, ByVal val2 As Byte) As UShort
        Dim tmp As UShort = (CUShort(val1) << 8) Or val2
        Return tmp
    End Function


    ''' <summary>
    ''' The first argument is the low byte, matching how the Convert routines unpack each register.
    ''' Example: (&amp;H34, &amp;H12) gives &amp;H1234.
    ''' </summary>
    Private Function bytesToInt(ByVal val1 As Byte, ByVal val2 As Byte) As Integer
        'Here reversed because first we receive low byte then high byte
        Dim tmp As Integer = (CInt(val2) << 8) Or (val1)
        Return tmp
    End Function

    Private Function IntToByte(ByVal val As Integer) As Byte()
        Dim a(1) As Byte
        ' Both halves are masked to 0–255 before conversion, so Convert.ToByte never overflows.
        ' Example: -1 gives &HFF, &HFF.
        a(0) = Convert.ToByte(val And &HFF)
        a(1) = Convert.ToByte(val >> 8 And &HFF)
        Return a

    End Function
    Private Function AlignReadChar(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal length As Integer) As Char()
        'Strange order of chars :)
        '1- We should read low char first!
        'strings are read right first so we don't need to re order them!
        Dim tmp(length - 1) As Char
        For cntr = 0 To length - 1
            ' Characters are swapped within each two-byte register, based on the absolute address.
            ' Example: addr 10, length 4 reads bytes 11, 10, 13, 12.
            If (((addr + cntr) Mod 2) = 0) Then
                tmp(cntr) = ChrW(sourceArry(addr + cntr + 1))
            Else
                tmp(cntr) = ChrW(sourceArry(addr + cntr - 1))
            End If
        Next
        Return tmp
    End Function
    Private Sub AllignWriteChar(ByRef sourceArry() As Byte, ByVal charArry() As Char, ByVal addr As Integer, ByVal Length As Integer)
        For cntr = 0 To Length - 1
            ' The same swap as AlignReadChar, so a write followed by a read returns the original
            ' order.
            If (((addr + cntr) Mod 2) = 0) Then
                sourceArry(addr + cntr + 1) = CByte(AscW(charArry(cntr)))
            Else
                sourceArry(addr + cntr - 1) = CByte(AscW(charArry(cntr)))
            End If
        Next

    End Sub

    Private Function GetCharArrayFromBuffer(ByRef sourceArry() As Byte, ByVal addr As Integer, ByVal Length As Integer) As String
        Dim Result As String = ""
        For cntr = 0 To Length - 1
            Result = Result & ChrW(sourceArry(addr + cntr))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' If either range runs past the buffer, the exception is swallowed and the characters gathered
    ''' so far are returned.
    ''' </summary>
    Private Function GetCharArrayFromBufferForAPNName(ByRef sourceArray() As Byte, ByVal addr As Integer, ByVal addr2 As Integer, ByVal Length1 As Integer, ByVal Length2 As Integer) As String
        'APN last chars are stored at a second address!
        'We need to read first part from first address then the rest from second address!
        Dim Result As String = ""
        Try
            For cntr = 0 To Length1 - 1
                Result = Result & ChrW(sourceArray(addr + cntr))
            Next
            'Now add second part
            For cntr = 0 To Length2 - 1
                Result = Result & ChrW(sourceArray(addr2 + cntr))

            Next
        Catch ex As Exception
        End Try
        Return Result
    End Function
    Private Sub ConvertParametersToByte_3()

        ' The length is 31, so 31 / 2 - 1 = 14.5, which CInt rounds to 14. Registers 0–14 fill
        ' bytes 0–29, and byte 30 keeps whatever it held before.
        For cnt2 As Integer = 0 To (CInt(((D210_ConfigBuffer3.Length) / 2) - 1))
            D210_ConfigBuffer3(CInt(cnt2 * 2 + 1)) = CType((MBVariable.MBRdRegBuf(cnt2) >> 8), Byte)
            D210_ConfigBuffer3(CInt(cnt2 * 2)) = CType((MBVariable.MBRdRegBuf(cnt2) And &HFF), Byte)

        Next

    End Sub
    Private Sub ConvertParametersToByte_2()

        For cnt1 As Integer = 0 To (CInt(((D210_ConfigBuffer2.Length) / 2) - 1))

            D210_ConfigBuffer2(CInt(cnt1 * 2 + 1)) = CType((MBVariable.MBRdRegBuf(cnt1) >> 8), Byte)
            D210_ConfigBuffer2(CInt(cnt1 * 2)) = CType((MBVariable.MBRdRegBuf(cnt1) And &HFF), Byte)

        Next

    End Sub

    Private Sub ConvertParametersToByte()

        For cnt1 As Integer = 0 To (CInt(((DK411_ConfigBuffer.Length) / 2) - 1))

            ' Each register is split low byte first. Example: register &H1234 gives buf(0) = &H34
            ' and buf(1) = &H12. The loop covers Length / 2 = 2048 registers for the 4096-byte
            ' buffer.
            DK411_ConfigBuffer(CInt(cnt1 * 2 + 1)) = CType((MBVariable.MBRdRegBuf(cnt1) >> 8), Byte)
            DK411_ConfigBuffer(CInt(cnt1 * 2)) = CType((MBVariable.MBRdRegBuf(cnt1) And &HFF), Byte)

        Next

    End Sub

    Private Sub ConvertParametersToInt()
        For cnt1 As Integer = 0 To (CInt(((DK411_ConfigBuffer.Length) / 2) - 1))

            ' This is the inverse of ConvertParametersToByte: the odd byte is the high half.
            ' Example: buf(0) = &H34 and buf(1) = &H12 give &H1234. It fills MBWrRegBuf entries
            ' 0–2047.
            MBVariable.MBWrRegBuf(cnt1) = CType(CInt(DK411_ConfigBuffer(cnt1 * 2 + 1)) << 8, UInt16) Or CType(CInt(DK411_ConfigBuffer(cnt1 * 2)), UInt16)

        Next
    End Sub
    Private Sub ConvertParametersToInt_2()
        For cnt1 As Integer = 0 To (CInt(((D210_ConfigBuffer2.Length) / 2) - 1))

            ' This shares MBWrRegBuf with ConvertParametersToInt and overwrites entries 0–2047.
            ' The main write must therefore finish before this runs.
            MBVariable.MBWrRegBuf(cnt1) = CType(CInt(D210_ConfigBuffer2(cnt1 * 2 + 1)) << 8, UInt16) Or CType(CInt(D210_ConfigBuffer2(cnt1 * 2)), UInt16)

        Next
    End Sub
    Private Sub MoveReadRegToWriteReg(ByRef RdReg() As UInt16, ByRef WrReg() As UInt16)

        ' WrReg must have at least as many elements as RdReg.
        For cnt1 As Integer = 0 To UBound(RdReg)
            WrReg(cnt1) = RdReg(cnt1)
        Next

    End Sub

    Private Sub SetClearBIT(ByRef dstVal As UShort, ByVal setVal As Integer, ByVal Bit As Integer)
        '1- If setVal = 1 means we need to set Bit!
        '2- If setVal = 0 means we need to clear Bit!
        'We have OR and AND operators!
        '1- Or for setting!
        '2- And for clearing!
        'OR 0001 0000 in First Case!
        'and (not) for second case 1110 1111 in new case
        'dstVal = value that needs to change bit ==> buffer value
        'setVal = value that is set or cleared in Buffer!
        Dim setVall As UInt16 = CType(1 << Bit, UInt16)
        ' Example: Bit 4 gives a set mask of &H0010 and a clear mask of &HFFEF. Any setVal above 0
        ' sets the bit; 0 or below clears it.
        Dim clrVal As UInt16 = CType(&HFFFF And Not (setVall), UInt16)
        If setVal > 0 Then
            dstVal = dstVal Or setVall
        Else
            dstVal = dstVal And clrVal
        End If
    End Sub

    Private Function GetBitParameterValue(ByRef srcVal As UShort, ByVal Bit As Integer) As Integer
        'We already now bit address and can get its value!
        'The value that should be get is bits value!
        'If connected parameter value is bit, byet changed into ushort and set to be checked!
        Dim tmpVal As Integer = 0 'We give zero as value, if it is returned as zero it means bit value is 0, if any other thing then 1 it means bit value is 1
        Dim TmpUnsignedVal As UInt16 = CType(1 << Bit, UInt16)

        ' Returns only 0 or 1, whatever the bit position.
        If (srcVal And TmpUnsignedVal) > 0 Then tmpVal = 1

        Return tmpVal
    End Function

    Private Function GetBitValue(ByVal str As String) As Integer
        'This function gives _B_BITx address "x" 
        'Because every bit control starts with _BIT and its address is after _BIT start!
        Dim BitValue As Integer = -1
        ' The text must match exactly, for example "_BIT3d". Any other spelling returns -1.
        Select Case str
            Case "_BIT0d"
                BitValue = 0
            Case "_BIT1d"
                BitValue = 1
            Case "_BIT2d"
                BitValue = 2
            Case "_BIT3d"
                BitValue = 3
            Case "_BIT4d"
                BitValue = 4
            Case "_BIT5d"
                BitValue = 5
            Case "_BIT6d"
                BitValue = 6
            Case "_BIT7d"
                BitValue = 7
            Case "_BIT8d"
                BitValue = 8
            Case "_BIT9d"
                BitValue = 9
            Case "_BIT10d"
                BitValue = 10
            Case "_BIT11d"
                BitValue = 11
            Case "_BIT12d"
                BitValue = 12
            Case "_BIT13d"
                BitValue = 13
            Case "_BIT14d"
                BitValue = 14
            Case "_BIT15d"
                BitValue = 15
            Case Else
                BitValue = -1 'We don't have bit!
        End Select
        Return BitValue
    End Function
    ''' <summary>
    ''' Returns column 2 of the first row whose column 1 matches, or -1 when none does.
    ''' </summary>
    Private Function GetParameterAddress(ByVal Str As String) As Integer
        Dim Index As Integer = -1
        For Each rw As DataRow In DT_Config.Tables("ParameterCollection").Rows

            If rw(1) = Str Then
                Index = rw(2)
                Return Index
            End If
        Next

        Return Index
    End Function

    Private Sub Main_TabLeft_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Main_TabLeft.SelectedIndexChanged
        CheckIfScadaPanelSelected()
    End Sub

    Private Sub CheckIfScadaPanelSelected()
        ' Pnl_Main is shown when the first tab is selected and is never hidden here.
        If Main_TabLeft.SelectedIndex = 0 Then
            Pnl_Main.Visible = True
        End If
    End Sub
    Dim JobRequest As Integer = 0
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs)
        JobRequest = 1
    End Sub

    Private Sub Read_Calculations()


    End Sub
    Public Shared Function UShortToShort(ByVal u As UShort) As Short
        If u > Short.MaxValue Then
            ' The arithmetic widens to Integer, so no UShort underflow occurs; the result is u -
            ' 65536. Example: 65535 gives -1 and 32768 gives -32768.
            Return CType(u - Short.MaxValue - 1 - Short.MaxValue - 1, Short)
        Else
            Return CType(u, Short)
        End If
    End Function
#Region "SCADA FORM TIMERS"


    Private Sub Tmr_Scada_Tick(sender As Object, e As EventArgs) Handles PollingTimer.Tick

        ApplicationJobList()


    End Sub
    Private Sub ApplicationJobList()
        Select Case JobRequest


            Case 1  'Reading Calculation Process Request!
                Read_Calculations()
                JobRequest = 0
        End Select
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub Btn_WrToFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_WrToFile.Click
        Dim id As DateTime
        Dim svFileDlg As New SaveFileDialog
        With svFileDlg
            .Title = "Parameters Save To File"
            .AddExtension = True
            .Filter = "Parameters File (*.prm)|*.prm"
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath
            id = Now
            ' Name pattern: Parameters_ followed by the device ID in four hex digits, _ID and the
            ' slave address in three digits, then ddMMyy_HHmmss. Example:
            ' Parameters_D210_ID001_ddMMyy_HHmmss.
            .FileName = "Parameters_" & MBVariable.DevTypInfo(0).ToString("X4") & "_ID" & String.Format("{0:000}", MBVariable.MBSlvAddrVar) & "_" & String.Format("{0:ddMMyy}_{1:HHmmss}", id, id)
            If .ShowDialog = DialogResult.OK Then
                UpdateParametersGUIObjects(ParameterReadWriteOperation.Write)
                UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Write)
                If PrmtrsSaveToPrm(.FileName, MBVariable.MBWrRegBuf) Then
                    MsgBox("Write OK!", MsgBoxStyle.Information, "Parameters Save To File")
                End If
                Dim file As New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = file.DirectoryName
            End If
        End With

    End Sub

    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        PrmtrsSaveToPrm = False
        Try
            Dim chkSum As Integer
            Dim chksumBts As UInt32

            ' FileMode.OpenOrCreate does not truncate, so an existing longer file keeps its old
            ' tail. Loading reads only the first 8233 bytes, so that tail is ignored.
            Dim Fs As New FileStream(filename, FileMode.OpenOrCreate, FileAccess.Write)
            Dim FsReader As New BinaryWriter(Fs)


            ' The checksum is the plain sum of the three header values and every byte after them.
            ' At most it is 3 × 65535 + 8223 × 255 = 2,293,470, so the Integer never overflows
            ' before being written as a UInt32.
            chkSum = 0
            For y = 0 To 2
                chkSum += MBVariable.DevTypInfo(y)
                FsReader.Write(MBVariable.DevTypInfo(y))
            Next y

            ' The write order here (header, main buffer, node buffer, ID buffer, sum) must match
            ' PrmtrsLoadToPrm exactly. The header values must stay 2 bytes each, because the load
            ' side reads them with ReadUInt16.
            For x = 0 To 4095   '4096 bytes of the first buffer
                chkSum += DK411_ConfigBuffer(x)
                FsReader.Write(DK411_ConfigBuffer(x))
            Next x
            For x = 0 To 4095   '4096 bytes of the node buffer
                chkSum += D210_ConfigBuffer2(x)
                FsReader.Write(D210_ConfigBuffer2(x))
            Next x

            ' The 31-byte ID buffer is saved too, so its declared size (30) is part of the file
            ' layout.
            For x = 0 To D210_ConfigBuffer3.Length - 1
                chkSum += D210_ConfigBuffer3(x)
                FsReader.Write(D210_ConfigBuffer3(x))
            Next x

            chksumBts = Convert.ToUInt32(chkSum And &HFFFFFFFF)
            FsReader.Write(chksumBts)

            FsReader.Close()
            Fs.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function
    Private Sub Btn_RdFrmFile_Click(sender As System.Object, e As System.EventArgs) Handles Btn_RdFrmFile.Click

        Btn_RdFrmFile.Enabled = False

        ' The boot item's previous state is kept in MBVariable.BtMdTlStrpMnItmSts. It is not
        ' restored in this method.
        MBVariable.BtMdTlStrpMnItmSts = BtMdTlStrpMnItm.Enabled
        Me.BtMdTlStrpMnItm.Enabled = False

        Dim chk1 As Boolean = Btn_RdFrmDev.Enabled
        Dim chk2 As Boolean = Btn_WrToDev.Enabled
        Dim chk3 As Boolean = Btn_WrToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
        Dim opDlg As New OpenFileDialog
        With opDlg
            .Title = "Parameter Load File"
            .Filter = "Prm File (*.prm)|*.prm"
            .AddExtension = True
            .FilterIndex = 1
            .RestoreDirectory = True
            .InitialDirectory = My.Settings.CnfgPrmPath

            If .ShowDialog = DialogResult.OK Then
                ' All three buffers are filled together, then each GUI pass reads its own buffer.
                If PrmtrsLoadToPrm(.FileName, DK411_ConfigBuffer, D210_ConfigBuffer2, D210_ConfigBuffer3) Then
                    UpdateParametersGUIObjects(ParameterReadWriteOperation.Read)
                    UpdateParametersGUIObjects_2(ParameterReadWriteOperation.Read)
                    UpdateParametersGUIObjects_3(ParameterReadWriteOperation.Read)




                    MsgBox("Read OK!", MsgBoxStyle.Information, "Parameter Load File")
                    ' The successful load makes the device writable for later connects and enables
                    ' Write To File. The other buttons return to the states saved above.
                    DeviceIsWriteable = True : chk3 = True
                End If
                Dim file As New FileInfo(.FileName)
                My.Settings.CnfgPrmPath = file.DirectoryName
            End If
        End With
        Btn_RdFrmFile.Enabled = True
        Btn_RdFrmDev.Enabled = chk1
        Btn_WrToDev.Enabled = chk2
        Btn_WrToFile.Enabled = chk3

    End Sub


    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As Byte, ByRef DataBuf2() As Byte, ByRef DataBuf3() As Byte) As Boolean
        Dim Ret As Boolean = False
        Dim chkSum As Integer
        Dim chksumBts As UInt32
        Dim chksumRd As UInt32

        Dim bRead As UInt16

        Try
            Using Fs As New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim Fsreader As New BinaryReader(Fs)
            chkSum = 0
            bRead = 0
            ' A saved file holds 3 × 2 + 4096 + 4096 + 31 + 4 = 8233 bytes, but this test only
            ' asks for 8196. A file of 8196 to 8232 bytes passes here and fails later with an
            ' end-of-stream exception, which the outer handler reports. Bytes after the 8233rd are
            ' never read.
            If Fs.Length >= 8 * 1024 + 4 Then      ' Read Cnfg File from HDD

                For y = 0 To 2
                    bRead = Fsreader.ReadUInt16
                    chkSum += bRead
                    MBVariable.DevTypInfo(y) = bRead
                Next y

                ' The file bytes are held in temporary buffers and copied to DK411_ConfigBuffer,
                ' D210_ConfigBuffer2 and D210_ConfigBuffer3 only after the checksum and device
                ' type are accepted.
                Dim TmpBuf(4095) As Byte
                Dim TmpBuf2(4095) As Byte
                Dim TmpBuf3(DataBuf3.Length - 1) As Byte
                For x = 0 To 4095
                    bRead = Fsreader.ReadByte
                    chkSum += bRead
                    TmpBuf(x) = CType(bRead, Byte)
                Next x
                For x = 0 To 4095
                    bRead = Fsreader.ReadByte
                    chkSum += bRead
                    TmpBuf2(x) = CType(bRead, Byte)
                Next x

                For x = 0 To DataBuf3.Length - 1
                    bRead = Fsreader.ReadByte
                    chkSum += bRead
                    TmpBuf3(x) = CType(bRead, Byte)
                Next x

                chksumRd = Fsreader.ReadUInt32
                chksumBts = Convert.ToUInt32(chkSum And &HFFFFFFFF)

                ' A load is accepted only when the stored sum matches and the first header word is
                ' &HD210. That is the same value FindDevice shows as "D210", which the connect
                ' routines require.
                If ((chksumRd = chksumBts) = True And (MBVariable.DevTypInfo(0) = &HD210)) Then
                    Array.Copy(TmpBuf, DataBuf, TmpBuf.Length)
                    Array.Copy(TmpBuf2, DataBuf2, TmpBuf2.Length)
                    Array.Copy(TmpBuf3, DataBuf3, TmpBuf3.Length)
                    Ret = True
                Else
                    Ret = False
                    Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                    MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
                End If
            Else
                Ret = False
                Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
                MsgBox("File is wrong or corrupt!", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If


            Fsreader.Close()
            Fs.Close()
            End Using

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
            Return False
        End Try
        Return Ret
    End Function

    Private Enum ReadWriteButtonsState
        ReadAvaible
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum
#End Region

#Region "Controls"
    Private WithEvents DelayTimer As New Timer
    Private DelayCount As Integer = 0

    Private WithEvents PollingTimer As New Timer
    Private PollCnt As Integer = 0
    Private PollCancel As Boolean = False
    Dim PollStatus As Boolean = False


    Private dictDeviceType As New Dictionary(Of Integer, String)


#End Region

    ''' <summary>
    ''' Uses Add, so a second call on the same dictionary throws on the duplicate key. It is filled
    ''' after InitFormControls and used only when node records are read or written.
    ''' </summary>
    Private Sub FillDictDeviceType(ByVal dictionary As Dictionary(Of Integer, String))
        dictionary.Add(0, "0")
        dictionary.Add(1, "D109")
        dictionary.Add(2, "D207")
        dictionary.Add(3, "D307")
        dictionary.Add(4, "D309")
        dictionary.Add(5, "D317")
        dictionary.Add(6, "D319")
        dictionary.Add(7, "D329")
        dictionary.Add(8, "D500")
        dictionary.Add(9, "D507")
        dictionary.Add(10, "D509")
        dictionary.Add(11, "000B")
        dictionary.Add(12, "D517")
        dictionary.Add(13, "D519")
        dictionary.Add(14, "D545")
        dictionary.Add(15, "D700")
        dictionary.Add(16, "D705")
        dictionary.Add(17, "D707")
        dictionary.Add(18, "D727")
        dictionary.Add(19, "0013")
        dictionary.Add(20, "0014")
        dictionary.Add(21, "0015")
        dictionary.Add(22, "0016")
        dictionary.Add(23, "D409")
        dictionary.Add(24, "D411")
        dictionary.Add(25, "0103")
        dictionary.Add(26, "0104")
        dictionary.Add(27, "0105")
        dictionary.Add(28, "0106")
        dictionary.Add(29, "0107")
        dictionary.Add(30, "0108")
        dictionary.Add(31, "0109")
        dictionary.Add(32, "0201")
        dictionary.Add(33, "0202")
        dictionary.Add(34, "0203")
        dictionary.Add(35, "0204")
        dictionary.Add(36, "D030")
        dictionary.Add(37, "D040")
        dictionary.Add(38, "D070")
        dictionary.Add(39, "0304")
        dictionary.Add(40, "0305")
        dictionary.Add(41, "0306")
        dictionary.Add(42, "0307")
        dictionary.Add(43, "D112")
        dictionary.Add(44, "D124")
        dictionary.Add(45, "0403")
        dictionary.Add(46, "0404")
        dictionary.Add(47, "0405")
        dictionary.Add(48, "0406")
        dictionary.Add(49, "0501")
        dictionary.Add(50, "0502")
        dictionary.Add(51, "0601")
        dictionary.Add(52, "0602")
        dictionary.Add(53, "1001")
        dictionary.Add(54, "1002")
        dictionary.Add(55, "1003")
        dictionary.Add(56, "1004")
        dictionary.Add(57, "1005")
        dictionary.Add(58, "1006")
        dictionary.Add(59, "1007")
        dictionary.Add(60, "1008")
        dictionary.Add(61, "1009")
        dictionary.Add(62, "100A")
        dictionary.Add(63, "1101")
        dictionary.Add(64, "1102")
        dictionary.Add(65, "1201")
        dictionary.Add(66, "1202")
        dictionary.Add(67, "1301")
        dictionary.Add(68, "1302")
        dictionary.Add(69, "1303")
        dictionary.Add(70, "1304")
        dictionary.Add(71, "1401")
        dictionary.Add(72, "1402")
        dictionary.Add(73, "1403")
        dictionary.Add(74, "1404")
        dictionary.Add(75, "2001")
        dictionary.Add(76, "2002")
        dictionary.Add(77, "2003")
        dictionary.Add(78, "2004")
        dictionary.Add(79, "2101")
        dictionary.Add(80, "2102")
        dictionary.Add(81, "2103")
        dictionary.Add(82, "2104")
        dictionary.Add(83, "3001")
        dictionary.Add(84, "3002")
        dictionary.Add(85, "3003")
        dictionary.Add(86, "3004")
        dictionary.Add(87, "3101")
        dictionary.Add(88, "3102")
        dictionary.Add(89, "3103")
        dictionary.Add(90, "3104")
        dictionary.Add(91, "4001")
        dictionary.Add(92, "4002")
        dictionary.Add(93, "4101")
        dictionary.Add(94, "4102")
        dictionary.Add(95, "4103")
        dictionary.Add(96, "4104")
        dictionary.Add(97, "4201")
        dictionary.Add(98, "4202")
        dictionary.Add(99, "4203")
        dictionary.Add(100, "4204")
        dictionary.Add(101, "F268")
        dictionary.Add(102, "F010")
        dictionary.Add(103, "F011")
        dictionary.Add(104, "F020")
        dictionary.Add(105, "F021")
        dictionary.Add(106, "F030")
        dictionary.Add(107, "F031")
        dictionary.Add(108, "F040")
        dictionary.Add(109, "F041")
        dictionary.Add(110, "F050")
        dictionary.Add(111, "F051")
        dictionary.Add(112, "F060")
        dictionary.Add(113, "F061")
        dictionary.Add(114, "F070")
        dictionary.Add(115, "F071")
        dictionary.Add(116, "F080")
        dictionary.Add(117, "F081")
        dictionary.Add(118, "F090")
        dictionary.Add(119, "F091")
        dictionary.Add(120, "F0A0")
        dictionary.Add(121, "F0A1")
        dictionary.Add(122, "F0B0")
        dictionary.Add(123, "F0B1")
        dictionary.Add(124, "E000")
        dictionary.Add(125, "E010")
        dictionary.Add(126, "E020")
        dictionary.Add(127, "E030")
        dictionary.Add(128, "E040")
        dictionary.Add(129, "E050")
        dictionary.Add(130, "5001")
        dictionary.Add(131, "5002")
        dictionary.Add(132, "5003")
        dictionary.Add(133, "5004")
        dictionary.Add(134, "6001")
        dictionary.Add(135, "6002")
        dictionary.Add(136, "6003")
        dictionary.Add(137, "6004")
        dictionary.Add(65535, "0")
    End Sub


End Class
End Namespace
