' Builds the configuration pages of this device form from DeviceFiles\DK0201.xml, keeps the
' configuration and Scada tree views in step with their tab controls, and sends restart and
' boot-mode commands to the device. InitFormControls fixes the order. First the XML is read into
' DT_Config and split into DT_Tables, DT_GroupBoxes and DT_ParameterControls. Then one hidden
' TabControl per table row is added to Pnl_Main, filled with group boxes and parameter controls,
' and the tree is built from the same table rows. Tree selection maps node text back through
' DT_Tables to a TabControl name and shows only that control. Both device commands pause Tmr_Scada
' and need the password unlock to return 1.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports MBTCPMaster
Imports DK_MultiControls
Imports CommonCodeEA

Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

#Region "Enums, Structures, variables and Arrays."

    '-------------------------------------

#End Region

#Region "Main Form Procedures."

    ''' <summary>
    ''' Scanning is paused so the timer cannot use the link while the restart command goes out. The
    ''' previous timer state is put back on every path except after Close.
    ''' </summary>
    Private Sub RestartDeviceToolStripMenuItem_Click(ByVal sender As System.Object, e As EventArgs) Handles RestartDeviceToolStripMenuItem.Click
        Dim StrResult As String
        Dim TimerEnabled As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        StrResult = ""
        StrResult = "When you press the OK button, the device will re-start."

        If MsgBox(StrResult, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then
            ' Any return value other than 1 counts as a failed unlock.
            If UnLockDevCnfgRdPassWord() = 1 Then
                If SendRestartCommand() Then
                    frmMainConnection.UsbClosing()
                    frmMainConnection.TlStrp_Status.Text = "No Connection !"
                    ScanModeActive = False
                    Me.Close()
                    Exit Sub
                Else
                    ' This branch is reached only when ConnectStatus was False, because
                    ' SendRestartCommand reports True for any connected send.
                    TlStrpLbl1_DataSts.Text = "Not sent to the re-start command !"
                End If
            Else
                MsgBox("Fail")
                Tmr_Scada.Enabled = TimerEnabled
            End If
        End If

        Tmr_Scada.Enabled = TimerEnabled
    End Sub

    Private Sub BtMdTlStrpMnItm_Click(ByVal sender As System.Object, e As EventArgs) Handles BtMdTlStrpMnItm.Click
        SetDeviceBootMode()
    End Sub

    ''' <summary>
    ''' Puts the device into firmware update mode after the user confirms. Unlike a restart, this
    ''' form stays open after the link is closed. Scanning is paused while the command goes out and
    ''' put back as it was.
    ''' </summary>
    Private Sub SetDeviceBootMode()
        Dim TimerEnabled As Boolean = Tmr_Scada.Enabled
        Tmr_Scada.Enabled = False

        Dim StrResult As String = ""

        StrResult = "  When you press the OK button, the device will re-start the software in update mode."
        StrResult &= " During this process, unable to perform the main functions of the device and the connection will be lost."
        StrResult &= " For the system safety, make sure the device is unplugged to the mains and genset connections."
        StrResult &= " When the software installation process is complete, restart the device."
        StrResult &= " After this process, your device updated and ready to connect with Rainbow Plus software."

        If MsgBox(StrResult, MsgBoxStyle.OkCancel, "Warning!") = MsgBoxResult.Ok Then


            Dim ReturnBool As Boolean = False

            ' The boot command goes out only after the same unlock that guards a restart.
            ReturnBool = (UnLockDevCnfgRdPassWord() = 1)

            If ReturnBool = True Then
                ' The Boolean from SendBootCommand_411 is not used here; success is judged from
                ' UsbBufWrSucces instead.
                SendBootCommand_411()

                If UsbBufWrSucces = True Then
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

        Tmr_Scada.Enabled = TimerEnabled
    End Sub

    ''' <summary>
    ''' Unlike SendRestartCommand, which goes through Glb_WriteSingleRegister, this builds the
    ''' single-register frame into MBTxBuf itself and sends it over the HID link. It returns False
    ''' only when ConnectStatus is False.
    ''' </summary>
    Private Function SendBootCommand_411() As Boolean

        Dim myReturnValue As Boolean = True
        Dim ReturnByte As Byte = 0

        ' Clears the shared Modbus variables so that values from an earlier request cannot leak
        ' into this frame.
        ClrMBVars()

        If ConnectStatus = True Then
            MBRegisterDataVar = 1
            SetMBVars(16390, 1, 1)
            ReturnByte = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            Try
                ' The HID device is looked up only when it has not been found yet; if the lookup
                ' fails, nothing is sent and the method still returns True.
                If Not myDeviceDetected Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected Then
                    ExchangeInputAndOutputReports(ReturnByte)
                End If
            Catch ex As Exception
                myReturnValue = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                ' Throw rethrows after the message, so the False set above is never returned and
                ' the caller gets the exception instead.
                Throw
            End Try

            ' With a positive MBUsbPcktDly, the method waits that many milliseconds after the
            ' send. It stops when TimeOutFlag turns True or AllLoopEnable turns False. DoEvents
            ' keeps the form and the timer tick running, and the 2 ms sleep keeps the loop from
            ' spinning. A zero or negative delay skips the wait.
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                Do While Not TimeOutFlag And AllLoopEnable
                    Application.DoEvents()
                    Threading.Thread.Sleep(2)
                Loop
            End If
        Else
            myReturnValue = False
        End If

        Return myReturnValue
    End Function

    Private Sub Btn_RdFrmDev_Click(sender As System.Object, e As EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
    End Sub

    Private Sub Btn_WrToDev_Click(sender As System.Object, e As EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()
    End Sub

    ''' <summary>
    ''' JustRead and JustWrite first disable every button, so only their own pair stays
    ''' enabled; ReadAvaible, WriteAvaible and AllAvaible only switch buttons on and leave the others as
    ''' they were.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)

        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' The AllDisable pass also disables the RTC set button. JustWrite then turns it
                ' back on, while JustRead leaves it off.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                'find controls
                FindCompSetEnable( _
                    "Btn_Cntrl_SET_RTC", True, _
                    "Tbp_Controls_Module", 2, _
                    "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                'find controls
                FindCompSetEnable( _
                    "Btn_Cntrl_SET_RTC", True, _
                    "Tbp_Controls_Module", 2, _
                    "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                'find controls
                FindCompSetEnable( _
                    "Btn_Cntrl_SET_RTC", True, _
                    "Tbp_Controls_Module", 2, _
                    "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False
                'find controls
                FindCompSetEnable( _
                    "Btn_Cntrl_SET_RTC", False, _
                    "Tbp_Controls_Module", 2, _
                    "GrpBx_Module_Time_RTC")
        End Select
    End Sub

    Private Function SendRestartCommand() As Boolean

        Dim MyReturnValue As Boolean = True
        Dim ReturnByte As Byte = 0

        ClrMBVars()

        If ConnectStatus = True Then
            MBRegisterDataVar = 9876
            SetMBVars(16398, 1, 1)
            ReturnByte = Glb_WriteSingleRegister()
            ' The byte returned by Glb_WriteSingleRegister is not checked, so True only means a
            ' connection existed when the write was issued.
            MyReturnValue = True
        Else
            MyReturnValue = False
        End If

        Return MyReturnValue
    End Function
    ''' <summary>
    ''' Sets the progress bar's Maximum to the number of packets expected for a transfer. For
    ''' connection types 1, 2 and 4 this is BlckCnt * Cfc, which is 32 with the defaults. Any other
    ''' type leaves Maximum at 0. So does type 3 when RegCnt * BlckCnt is 28 or less on a read: for
    ''' example 1 * 10 = 10 gives 0.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, _
        Optional ByVal RegCnt As Integer = 64, _
        Optional ByVal BlckCnt As Integer = 32, _
        Optional ByVal Cfc As Integer = 1, _
        Optional ByVal RdWr As Integer = 0)

        Dim ReturnMyValue As Integer
        Try
            If sts = True Then
                Select Case ConnectionDataPack.ConnectionType
                    Case 4
                        ReturnMyValue = BlckCnt * Cfc
                    Case 1
                        ReturnMyValue = BlckCnt * Cfc
                    Case 2
                        ReturnMyValue = BlckCnt * Cfc
                    Case 3
                        ' Type 3 sends at most 28 data bytes per read packet and 26 per write
                        ' packet. With the defaults on a read, 64 * 32 = 2048 gives 2048 \ 28 =
                        ' 73; the remainder of 4 then replaces that with (73 + 1) * Cfc = 74.
                        Dim VarCalc As Integer = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            UsbMaxDataSize = 28
                        Else
                            UsbMaxDataSize = 26
                        End If
                        If VarCalc > UsbMaxDataSize Then
                            ' CByte limits the packet count to 255. For example, 8000 bytes on a
                            ' read gives 8000 \ 28 = 285, which overflows and goes to the Catch
                            ' with the bar left unchanged.
                            ReturnMyValue = CByte(VarCalc \ UsbMaxDataSize) * Cfc
                            If VarCalc Mod UsbMaxDataSize > 0 Then
                                ReturnMyValue = CByte((VarCalc \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select
                ' Resets the shared packet counter together with the bar, so a new transfer starts
                ' counting from zero.
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = ReturnMyValue
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If
        Catch ex As Exception
            ' Exceptions are absorbed here; with ShowErrorMsg set locally to False, no message is
            ' shown.
            Dim ShowErrorMsg = False
            If ShowErrorMsg Then
                MessageBox.Show("frmGlobalMain_OG0201/SetPrgrssBrVal() ->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        ' Enables or disables every TabControl held in MainForm_ConfigurationTabs at once.
        For Each tmpTabControl As TabControl In MainForm_ConfigurationTabs
            tmpTabControl.Enabled = state
        Next
    End Sub

#End Region

#Region "Configuration TabPage Sub Functions:"

    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        ' A child node's parent text is a table's display name (column 1 of DT_Tables), and its
        ' own text is a page title within that table.
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then 'It is a treeview node, find the node's tabControl and tabPage
            Dim myTabControl As TabControl
            myTabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            ' Nothing comes back for tables that were built with no pages, so selecting their
            ' nodes changes nothing.
            If myTabControl IsNot Nothing Then
                myTabControl.SelectTab(CheckIfTabPageSelected(myTabControl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else 'It is a Tabcontrol find the tab control and select tab index 0
            Dim myTabControl As TabControl
            myTabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If myTabControl IsNot Nothing Then
                ' Page 0 always exists here, because AddTabControls only adds TabControls that
                ' have at least one page.
                myTabControl.SelectTab(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the position of the first page whose title matches nName exactly, or -1 when none
    ''' does; with duplicate titles the earliest page wins.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer

        Dim i = 0
        For Each tmpTabPage As TabPage In tabCnt.TabPages
            If tmpTabPage.Text = nName Then
                Return i
            End If
            i += 1
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Maps each TabControl's name (DT_Tables column 0) to its display name (column 1). On the
    ''' first match it hides every TabControl in Pnl_Main, shows this one and returns it. With no
    ''' match, visibility is left unchanged and Nothing is returned. The Control result is assigned
    ''' to a TabControl by the caller.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control

        For Each tmpTabControl As TabControl In Pnl_Main.Controls
            If Not FindTabName_InTableEditor(tmpTabControl.Name) Is Nothing Then
                If tName = FindTabName_InTableEditor(tmpTabControl.Name) Then
                    For Each tmpTabControl_ As TabControl In Pnl_Main.Controls
                        tmpTabControl_.Visible = False
                    Next
                    tmpTabControl.Visible = True
                    Return tmpTabControl
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Scans DT_Tables in order and returns column 1 of the first row whose column 0 equals tName,
    ''' or Nothing when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String

        Dim ReturnValue As String = Nothing

        For Each tmpRow As DataRow In DT_Tables.Rows

            If tmpRow(0) = tName Then
                Return tmpRow(1)
            End If

        Next

        Return ReturnValue
    End Function

#End Region

#Region "Scada TabPage Events:"

    Private Sub TrVw_Scada_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        ' Top-level Scada nodes are ignored. The loop does not stop at the first match, so if two
        ' pages share a title the later one ends up selected.
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            For Each anyTab As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = anyTab.Text Then
                    Tab_Scada.SelectedTab = anyTab
                End If
            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        ' Job 2 is added only while the Harmonics or Scope page is shown, and it is removed as
        ' soon as any other page is selected.
        If Tab_Scada.TabPages(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Tab_Scada.TabPages(Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If
    End Sub
#End Region

    Private Sub ConfigurationTab_Click(sender As Object, e As EventArgs) Handles Me.SelectedIndexChanged
        Dim blaku As TabControl = DirectCast(sender, TabControl)
    End Sub

#Region "Init ParameterControls Tables and FirstTime Build Functions."

    ''' <summary>
    ''' The order is required: AddTabControls and LoadTreeviews both read the tables that
    ''' LoadDeviceFilesForForms fills.
    ''' </summary>
    Private Sub InitFormControls()

        '1 Make the ParameterControls
        LoadDeviceFilesForForms()
        '2 - Add Tab controls
        AddTabControls()
        '3
        LoadTreeviews()
    End Sub

    Private Sub LoadDeviceFilesForForms()

        'Load XML Device file and seperate DataTables

        Try

            ' The device file is found relative to the running assembly's folder, not the current
            ' directory.
            Dim myPath As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\DeviceFiles\DK0201.xml"
            DT_Config.ReadXml(myPath)
            ' A table name missing from the XML leaves its variable Nothing, which makes
            ' AddTabControls stop before building anything.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As Exception

            ' Load errors are reported. The DataTables then keep their earlier values, which are
            ' Nothing on the first load, and no configuration pages are built.
            MessageBox.Show("frmGlobalMain_OG0201/LoadDeviceFilesForForms()" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub LoadTreeviews()
        ' The tree is built straight from DT_Config, so it can show tables even when
        ' AddTabControls exited early because another table was missing.
        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        End If
    End Sub

    ''' <summary>
    ''' For each table row, column 1 becomes a root node, and column 2 says how many titles to take
    ''' from the comma-separated column 3. For example, 2 with "General,Timers" gives two child
    ''' nodes. These are the same columns AddTabControls uses for page titles, so child node text
    ''' matches tab page text.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)

        ' Clearing first means a reload replaces the tree instead of appending to it.
        TrVw_Configuration.Nodes.Clear()

        If dt IsNot Nothing Then
            For Each tmp_Row As DataRow In dt.Rows

                Dim TreeNode As New TreeNode
                Dim NodesArray() As String = tmp_Row(3).ToString.Split(","c)

                TreeNode.Text = tmp_Row(1)
                For i As Integer = 0 To tmp_Row(2) - 1
                    Dim ChildNode As New TreeNode
                    ChildNode.Text = NodesArray(i)
                    TreeNode.Nodes.Add(ChildNode)
                Next
                TrVw_Configuration.Nodes.Add(TreeNode)
            Next
        End If

    End Sub

    Private Sub AddTabControls()

        ' Both collections are cleared first, so rebuilding does not leave duplicate controls in
        ' the panel or the list.
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()
        If DT_Tables Is Nothing OrElse DT_GroupBoxes Is Nothing OrElse DT_ParameterControls Is Nothing Then Exit Sub

        Dim stringSplit() As String
        Dim tmp_Row As DataRow = DT_Tables.NewRow
        For index As Integer = 0 To DT_Tables.Rows.Count - 1

            'Main configuration TabControl variables
            Dim myTabControl As New TabControl
            tmp_Row = DT_Tables.Rows(index)
            ' Column 0 is the key that links this TabControl to group box rows (their column 1)
            ' and to the display-name lookup.
            myTabControl.Name = tmp_Row(0)
            myTabControl.Dock = System.Windows.Forms.DockStyle.Fill
            myTabControl.Visible = False


            '------------------------- Create the First Level of the TabConrol, TabPages 
            stringSplit = tmp_Row(3).ToString.Split(","c)

            For pgCntr As Integer = 0 To tmp_Row(2) - 1
                Dim myTabPage As New TabPage
                myTabPage.BackColor = Color.White
                myTabPage.AutoScroll = True
                myTabPage.Text = stringSplit(pgCntr)
                myTabControl.TabPages.Add(myTabPage)
            Next

            ' A row with zero pages gets no TabControl, although its tree node is still created.
            If tmp_Row(2) > 0 Then
                AddExistingGroupBoxesToTabControl(myTabControl)
                Pnl_Main.Controls.Add(myTabControl)
            End If
        Next

        ' Only the first TabControl is made visible; Exit For stops after one.
        For Each TaabPage As TabControl In Pnl_Main.Controls
            TaabPage.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Adds each group box row whose column 1 names this TabControl to the page given by column 2.
    ''' Columns 3 to 6 give left, top, width and height, and column 7 gives the title. A page index
    ''' at or beyond the page count built from DT_Tables makes the Controls lookup fail.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)

        For Each tmp_Row As DataRow In DT_GroupBoxes.Rows
            If tmp_Row(1) = tbPage.Name.ToString Then

                'Add Controls to the tabControl tabPage object
                If InStr(tmp_Row(7), "Input Parameters") = 1 Then

                    ' "Input Parameters" is 16 characters, so Substring(17) skips it and one
                    ' space. "Input Parameters 3" gives 3, and the box is built only when 3 is no
                    ' more than inputCount.
                    Dim InputNo = CInt(tmp_Row(7).ToString.Substring(17, tmp_Row(7).ToString.Length - 17))
                    If InputNo <= inputCount Then
                        Dim ChildGrpBx As New GroupBox
                        ChildGrpBx.Name = tmp_Row(0)
                        ChildGrpBx.Text = tmp_Row(7)
                        ChildGrpBx.Width = tmp_Row(5)
                        ChildGrpBx.Height = tmp_Row(6)
                        ChildGrpBx.Left = tmp_Row(3)
                        ChildGrpBx.Top = tmp_Row(4)
                        ChildGrpBx.BackColor = Color.White
                        ChildGrpBx.Visible = True

                        ' Parameter controls are filled in before the box is placed on its page.
                        AddExistingParameterControlsToTabControl(ChildGrpBx)

                        tbPage.TabPages(CInt(tmp_Row(2))).Controls.Add(ChildGrpBx)
                    End If

                ElseIf InStr(tmp_Row(7), "Output Parameters") = 1 Then

                    ' "Output Parameters" is 17 characters, so "Output Parameters 3" leaves " 3",
                    ' which CInt reads as 3; outputs above outputCount are left out.
                    Dim OutputNo = CInt(tmp_Row(7).ToString.Substring(17, tmp_Row(7).ToString.Length - 17))
                    If OutputNo <= outputCount Then

                        Dim ChildGrpBx As New GroupBox
                        ChildGrpBx.Name = tmp_Row(0)
                        ChildGrpBx.Text = tmp_Row(7)
                        ChildGrpBx.Width = tmp_Row(5)
                        ChildGrpBx.Height = tmp_Row(6)
                        ChildGrpBx.Left = tmp_Row(3)
                        ChildGrpBx.Top = tmp_Row(4)
                        ChildGrpBx.BackColor = Color.White
                        ChildGrpBx.Visible = True

                        AddExistingParameterControlsToTabControl(ChildGrpBx)

                        tbPage.TabPages(CInt(tmp_Row(2))).Controls.Add(ChildGrpBx)
                    End If


                Else
                    Dim ChildGrpBx As New GroupBox
                    ChildGrpBx.Name = tmp_Row(0)
                    ChildGrpBx.Text = tmp_Row(7)
                    ChildGrpBx.Width = tmp_Row(5)
                    ChildGrpBx.Height = tmp_Row(6)
                    ChildGrpBx.Left = tmp_Row(3)
                    ChildGrpBx.Top = tmp_Row(4)
                    ChildGrpBx.BackColor = Color.White
                    ChildGrpBx.Visible = True

                    AddExistingParameterControlsToTabControl(ChildGrpBx)


                    tbPage.TabPages(CInt(tmp_Row(2))).Controls.Add(ChildGrpBx)
                End If

            End If


        Next

    End Sub

    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)

        ' Column 13 names the owning group box, and column 6 gives the control class to create.
        For Each tmp_Row As DataRow In DT_ParameterControls.Rows

            If tmp_Row(13) = grpBx.Name.ToString Then

                Select Case tmp_Row(6)
                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmp_Row))
                    Case "ComboControl2"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl2_FirstTime(tmp_Row))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(tmp_Row))
                    Case "ComboBoxSTD"
                        AddParameterControlToSelectedTab(grpBx, Create_CmbBox_Std_FirstTime(tmp_Row))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(tmp_Row))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(tmp_Row))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(tmp_Row))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(tmp_Row))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(tmp_Row))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(tmp_Row))
                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(tmp_Row))
                    Case Else
                        ' An unknown class name is skipped, and later rows for this group box
                        ' are still created.
                        Continue For
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' A Nothing result is skipped. Every control that is added also goes into
    ''' ParameterControlsList, so the list holds all created controls in build order.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        If Not cntrl Is Nothing Then
            grpBx.Controls.Add(cntrl)
            ParameterControlsList.Add(cntrl)
        End If
    End Sub

#Region "Create Device Specific Form Controls"


    ''' <summary>
    ''' Reads the name from column 7, the position from columns 14 and 15, the input number from
    ''' column 5, and the comma-separated function list from column 18.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim myInputController As New DK_InputController411
        Dim stringSplit() As String = tmpRow(18).ToString.Split(","c)


        With myInputController
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = stringSplit
            .BackColor = Color.White
        End With

        Return myInputController
    End Function

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim myUserScreenSelection As New DK_ScreenSelection
        Dim stringSplit() As String = tmpRow(18).ToString.Split(","c)


        With myUserScreenSelection
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = stringSplit
            .BackColor = Color.White
            ' This mask array is fixed in code and is not read from the parameter row, unlike the
            ' other properties.
            .SetStringsMask = New UInteger() {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, 384, 64}
        End With
        Return myUserScreenSelection
    End Function

#End Region

#End Region


End Class
End Namespace
