' Builds the main form's configuration screens from an XML device file and keeps them in step with
' two tree views. It also sends a USB boot command, sizes the progress bar, and sets the
' read/write buttons. InitFormControls loads the file into DT_Config. AddTabControls then turns
' each TableEditor row into a hidden TabControl on Pnl_Main, filling its pages with group boxes
' from TableGroupBoxEditor rows and parameter controls from ParameterControlObjects rows, matched
' by name columns. Selecting a configuration tree node finds the TabControl whose display name in
' TableEditor matches, shows only that one and selects the page. The read and write buttons pause
' Tmr_Scada around each transfer and restore its earlier state.
Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Math
Imports System.Data
Imports D9001D.MBVariable
Imports DK_MultiControls
Imports Microsoft.VisualBasic

Namespace D9001D
Partial Public Class frmGlobalMain_DK45MKII
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

#End Region

    ''' <summary>
    ''' Writes the value 1 to register 16390 with a Modbus write-single-register frame built in
    ''' MBTxBuf, then sends it over HID if a device is found, then waits MBUsbPcktDly. It returns
    ''' False without sending when ConnectStatus is false; an exception from the HID exchange is
    ''' shown in a message box and rethrown to the caller.
    ''' </summary>
    Private Function SendBootCommand_411() As Boolean
        Dim rtrnVal As Boolean = True
        Dim SndCmmndStsVar As Byte = 0
        ' The shared Modbus fields are cleared and then set for this command before the write,
        ' because MBWriteSingleRegister takes its slave address, register address and data from
        ' those shared fields.
        Call ClrMBVars()

        If ConnectStatus Then
            MBRegisterDataVar = 1
            Call SetMBVars(16390, 1, 1)
            ' The status byte from building the frame is handed on to
            ' ExchangeInputAndOutputReports, so the exchange only happens after the frame is
            ' ready.
            SndCmmndStsVar = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)
            Try
                ' The HID search runs only while no device is known; once myDeviceDetected is
                ' true, later calls skip straight to the exchange.
                If Not myDeviceDetected Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then Call ExchangeInputAndOutputReports(SndCmmndStsVar)

            Catch ex As Exception
                rtrnVal = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' With a delay of zero or less there is no wait at all and the function returns as
            ' soon as the exchange finishes.
            If MBUsbPcktDly > 0 Then
                With Tmr_TimeOut
                    .Interval = MBUsbPcktDly
                    ' TimeOutFlag is cleared before the timer is enabled; a flag left true from an
                    ' earlier wait would otherwise end this wait at once.
                    TimeOutFlag = False
                    .Enabled = True
                End With

                ' The loop ends when TimeOutFlag turns true or AllLoopEnable turns false; DoEvents
                ' lets pending window messages, including timer events, run meanwhile, and the 2
                ' ms sleep keeps the loop from spinning at full speed.
                While TimeOutFlag = False And AllLoopEnable
                    Application.DoEvents()
                    Threading.Thread.Sleep(2)
                End While
            End If

        Else
            rtrnVal = False
        End If

        Return rtrnVal
    End Function

#Region "Progress Bar"

    ''' <summary>
    ''' Us to set the ToolStripMain progress bar new maximum value depending if the project reads or writes
    ''' To the device for the Setup or the Metering Menu
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        Dim PrgrssBrSzVar As Integer
        Dim TmpVar As Integer

        ' Any exception in sizing the bar is caught and ignored, so the bar keeps whatever state
        ' it reached before the failure.
        Try
            ' A false sts hides the bar and zeroes it; a true sts sets Maximum to the number of
            ' steps the coming transfer is expected to report.
            If sts Then
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.USB
                        ' Over USB the step count is the number of packets: RegCnt * BlckCnt units
                        ' split into packets of UsbMaxDataSize, rounded up and multiplied by Cfc.
                        ' For a write with the defaults, 2048 \ 26 = 78 with remainder 20, so the
                        ' maximum is 79 * Cfc. If TmpVar is zero or less, the maximum stays 0.
                        TmpVar = RegCnt * BlckCnt
                        If RdWr = 0 Then
                            UsbMaxDataSize = &H1C  '-> Decreased for Ack, Seq and Req Reply Bytes, COMS Software Handshake
                        Else
                            UsbMaxDataSize = &H1A  '-> Decreased for Ack, Seq and Req Reply Bytes, COMS Software Handshake
                        End If

                        ' With the defaults on a read, TmpVar = 64 * 32 = 2048, and 2048 \ 28 = 73
                        ' with remainder 4. The remainder branch therefore applies and the maximum
                        ' becomes (73 + 1) * Cfc = 74. When TmpVar fits in one packet, the maximum
                        ' is 1 * Cfc.
                        If TmpVar > 0 Then
                            PrgrssBrSzVar = CByte(TmpVar \ UsbMaxDataSize) * Cfc
                            If TmpVar Mod UsbMaxDataSize > 0 Then
                                PrgrssBrSzVar = CByte((TmpVar \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                    ' TCP/IP, serial and SCADA connections count one step per block, so the
                    ' defaults give 32 * Cfc.
                    Case ConnectionTypes.TCPIP
                        PrgrssBrSzVar = (BlckCnt * Cfc)
                    Case ConnectionTypes.SERIAL
                        PrgrssBrSzVar = (BlckCnt * Cfc)
                    Case ConnectionTypes.SCADA
                        PrgrssBrSzVar = (BlckCnt * Cfc)
                End Select

                ' PrgrsBarCnt is reset together with the bar's Value, so the counter and the bar
                ' both start from zero.
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = PrgrssBrSzVar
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


#Region "perfaaafaskd"
    ''' <summary>
    ''' Enables or disables every TabControl held in MainForm_ConfigurationTabs together.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each tmpTabCntrl As TabControl In MainForm_ConfigurationTabs
            tmpTabCntrl.Enabled = state
        Next
    End Sub

    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ' The timer's current state is saved so that afterwards it is put back as it was rather
        ' than always re-enabled; it stays off while ReadFromDevice runs.
        Dim tmrSts = Tmr_Scada.Enabled

        Tmr_Scada.Enabled = False
        Call ReadFromDevice()
        Tmr_Scada.Enabled = tmrSts

        ' Blocks the UI thread for 100 ms after the read; the write handler has no such pause.
        Threading.Thread.Sleep(100)
    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        Dim tmrSts = Tmr_Scada.Enabled

        Tmr_Scada.Enabled = False
        Call WriteToDevice()
        Tmr_Scada.Enabled = tmrSts
    End Sub

    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                ' JustRead and JustWrite first disable everything, so only their own pair ends
                ' up enabled. The ...Avaible states add to the current state without disabling
                ' anything.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True

                ' The RTC set button in the Module tab is enabled only by the states that allow
                ' writing, and AllDisable turns it off, so JustRead leaves it disabled.
                Call FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.ReadAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.WriteAvaible
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True

                Call FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllAvaible
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True

                Call FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
            Case ReadWriteButtonsState.AllDisable
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
                Btn_WrToDev.Enabled = False
                Btn_WrToFile.Enabled = False

                Call FindCompSetEnable("Btn_Cntrl_SET_RTC", False, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")
        End Select
    End Sub

#End Region

#Region "Trees configuration and scada"

#Region "Configuration Tree"

    ''' <summary>
    ''' A child node names a page and its parent names the table; a root node names a table and
    ''' selects that table's first page. CheckIfTabIsVisible also hides every other TabControl, so
    ''' only the chosen one shows.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tabCnt As TabControl

            tabCnt = DirectCast(CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text), TabControl)

            If tabCnt IsNot Nothing Then
                tabCnt.SelectTab(CheckIfTabPageSelected(tabCnt, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim tmpTbCntrl As TabControl

            tmpTbCntrl = DirectCast(CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text), TabControl)

            If tmpTbCntrl IsNot Nothing Then
                tmpTbCntrl.SelectTab(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose Text equals nName, or -1 when none
    ''' matches. For pages "General,Limits", "Limits" gives 1.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim cntr As Integer = 0
        For Each tmpbTbe As TabPage In tabCnt.TabPages
            If tmpbTbe.Text = nName Then
                Return cntr
            End If
            cntr += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Compares tName with the display name that DT_Tables gives for each TabControl's Name. On a
    ''' match, it hides all TabControls in Pnl_Main, shows the match and returns it. With no match,
    ''' visibility is left unchanged and Nothing is returned. The loops cast every child to
    ''' TabControl, so Pnl_Main must hold only TabControls, as AddTabControls ensures.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        For Each tmpTabCntrl As TabControl In Pnl_Main.Controls
            If FindTabName_InTableEditor(tmpTabCntrl.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(tmpTabCntrl.Name) Then
                    For Each tabCntrl As TabControl In Pnl_Main.Controls
                        tabCntrl.Visible = False
                    Next
                    tmpTabCntrl.Visible = True
                    Return tmpTabCntrl
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up a TabControl name in column 0 of DT_Tables and returns column 1, the text shown in
    ''' the tree. The first matching row wins, and Nothing is returned when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim TabName As String = Nothing
        For Each tmpRow As DataRow In DT_Tables.Rows
            If tmpRow(0) = tName Then
                Return CStr(tmpRow(1))
            End If
        Next
        Return TabName
    End Function

#End Region

#Region "Scada Tree"

    ''' <summary>
    ''' Root nodes are ignored. For a child node, each page whose Text equals the node text is
    ''' selected in turn, so with duplicate page names the last one ends selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            For Each Page As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = Page.Text Then
                    Tab_Scada.SelectedTab = Page
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Job 2 is added while the Harmonics or Scope page is selected and removed on any other page,
    ''' so it runs only while one of those two pages is shown.
    ''' </summary>
    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        If (Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics") Or (Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope") Then
            Call AddJob(2, 0, True)
        Else
            Call RemoveJob(2)
        End If
    End Sub
#End Region

    Private Sub ConfigurationTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        Dim tmpTabControl As TabControl = DirectCast(sender, TabControl)
    End Sub
#End Region


#Region "Read CFG files and creating objects"

    ''' <summary>
    ''' The tab controls are built only when all three tables loaded, but the configuration tree is
    ''' filled from TableEditor either way.
    ''' </summary>
    Private Sub InitFormControls()
        Call LoadDeviceFilesForForms()

        If DT_Tables IsNot Nothing AndAlso DT_GroupBoxes IsNot Nothing AndAlso DT_ParameterControls IsNot Nothing Then
            Call AddTabControls()
        End If
        Call LoadTreeviews()
    End Sub

    Private Sub LoadDeviceFilesForForms()
        Try
            ' The device file is read from a DeviceFiles folder beside the running assembly. On
            ' failure the error is shown, and the table fields keep their previous values, which
            ' InitFormControls checks for Nothing.
            Dim devFileName As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) & "\DeviceFiles\DK45MKII.xml"
            DT_Config.ReadXml(devFileName)
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub LoadTreeviews()
        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            Call TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        End If
    End Sub

    ''' <summary>
    ''' Each TableEditor row becomes a root node with the text of column 1 and one child per page.
    ''' Column 2 gives the page count and column 3 the comma-separated page names, so column 2 must
    ''' not exceed the number of names. A row with count 2 and "General,Limits" gives two children.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        TrVw_Configuration.Nodes.Clear()

        If dt IsNot Nothing Then
            Dim tmpNode As TreeNode
            Dim tmpRow As DataRow
            Dim tmpString() As String
            For Each tmpRow In dt.Rows
                tmpNode = New TreeNode
                tmpString = tmpRow(3).ToString.Split(CChar(","))
                tmpNode.Text = CStr(tmpRow(1))
                For i = 0 To CInt(tmpRow(2) - 1)
                    Dim tmpSubNode As New TreeNode
                    tmpSubNode.Text = tmpString(i)
                    tmpNode.Nodes.Add(tmpSubNode)
                Next
                TrVw_Configuration.Nodes.Add(tmpNode)
            Next
        End If
    End Sub

    Private Sub AddTabControls()
        ' The panel and ParameterControlsList are both cleared first, so rebuilding does not leave
        ' duplicate tab controls or stale entries in the list.
        Pnl_Main.Controls.Clear()
        Me.ParameterControlsList.Clear()

        Dim tmpRow As DataRow = DT_Tables.NewRow()

        For i = 0 To DT_Tables.Rows.Count - 1
            Dim tmpTabCntrl As New TabControl()
            Dim tmpTbSubPg() As String

            ' Column 0 becomes the TabControl's Name, which FindTabName_InTableEditor later maps
            ' back to the display text in column 1.
            tmpRow = DT_Tables.Rows(i)

            tmpTabCntrl.Name = CStr(tmpRow.Item(0))
            tmpTabCntrl.Dock = DockStyle.Fill  'TOGGLE VISIBILTY

            tmpTabCntrl.Visible = False

            ' Pages are named from the same columns 2 and 3 that build the tree's child nodes, so
            ' page text and node text match, and CheckIfTabPageSelected relies on that.
            tmpTbSubPg = tmpRow(3).ToString.Split(CChar(","))

            For z = 0 To CInt(tmpRow.Item(2) - 1)
                Dim tmpTabPage As New TabPage

                tmpTabPage.BackColor = Color.White
                tmpTabPage.AutoScroll = True

                tmpTabPage.Text = tmpTbSubPg(z)
                tmpTabCntrl.TabPages.Add(tmpTabPage)
            Next

            ' A table with no pages gets no TabControl on the panel, so selecting its tree node
            ' finds nothing to show.
            If tmpRow.Item(2) > 0 Then
                Call AddExistingGroupBoxesToTabControl(tmpTabCntrl)
                Pnl_Main.Controls.Add(tmpTabCntrl)
            End If
        Next

        ' Only the first TabControl added is made visible at startup; the others stay hidden until
        ' chosen from the tree.
        For Each tmpTabCntrl As TabControl In Pnl_Main.Controls
            tmpTabCntrl.Visible = True 'TOGGLE VISIBILTY
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Group box rows are linked by column 1 to the TabControl name, and column 2 is the zero-based
    ''' page index. Columns 3 to 6 give left, top, width and height, column 7 the caption and column
    ''' 0 the name that parameter rows refer to.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)
        Dim tmpRow As DataRow
        For Each tmpRw As DataRow In DT_GroupBoxes.Rows
            If tmpRw(1) = tbPage.Name.ToString Then
                Dim grpBx As New GroupBox
                tmpRow = tmpRw
                grpBx.Name = CStr(tmpRow.Item(0))
                grpBx.Text = CStr(tmpRow.Item(7))
                grpBx.Width = CInt(tmpRow.Item(5))
                grpBx.Height = CInt(tmpRow.Item(6))
                grpBx.Left = CInt(tmpRow.Item(3))
                grpBx.Top = CInt(tmpRow.Item(4))
                grpBx.BackColor = Color.White
                grpBx.Visible = True

                ' The box is filled with its parameter controls before it is placed on its page.
                Call AddExistingParameterControlsToTabControl(grpBx)
                tbPage.TabPages(CInt(tmpRow.Item(2))).Controls.Add(grpBx)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Parameter rows belong to the group box named in column 13, and column 6 names the control
    ''' class. "ComboControl" and "ComboControl3" both create a DK_ComboControl3.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        Dim tmpRow As DataRow

        For Each tmpRw As DataRow In DT_ParameterControls.Rows
            If tmpRw.Item(13) = grpBx.Name.ToString Then
                tmpRow = tmpRw

                Select Case tmpRow(6)
                    Case "ComboControl"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRow))
                    Case "ComboControl3"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRow))
                    Case "ComboBox"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(tmpRow))
                    Case "NumericUpDown"
                        Call AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(tmpRow))
                    Case "CheckBox"
                        Call AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(tmpRow))
                    Case "MaskedControl"
                        Call AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(tmpRow))
                    Case "IPSelectControl"
                        Call AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(tmpRow))
                    Case "UserScreenSelection"
                        Call AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(tmpRow))
                    Case "InputController"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(tmpRow))
                    Case "Button"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(tmpRow))
                    Case "WeeklyList"
                        Call AddParameterControlToSelectedTab(grpBx, Create_WeeklyListControl_FirstTime(tmpRow))
                    Case "InputControllerDK45MKII"
                        Call AddParameterControlToSelectedTab(grpBx, Create_InputControllerDK45MKIIControl_FirstTime(tmpRow))
                    Case "ButtonSender"
                        Call AddParameterControlToSelectedTab(grpBx, Create_ButtonSenderControl_FirstTime(tmpRow))
                    Case "PressureScheduler"
                        Call AddParameterControlToSelectedTab(grpBx, Create_PressureSchedulerControl_FirstTime(tmpRow))
                    ' An unknown class name is skipped, and later rows for this group box
                    ' are still created.
                    Case Else
                        Continue For
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Every created control is placed in its group box, recorded in ParameterControlsList, and
    ''' then checked for extra handlers.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        Me.ParameterControlsList.Add(cntrl)

        Call AddExtEventHandlers(cntrl)
    End Sub

    Private Sub AddExtEventHandlers(ByVal cntrl As Control)
        ' Only the four named sensor controls get extra handling: each Button directly inside them
        ' has MouseDown wired to Btn_Snd_GrphEdit_Click. Nested buttons are not reached.
        If cntrl.Name = "BS_Cntrl_TempSensor-1" Or cntrl.Name = "BS_Cntrl_TempSensor-2" Or _
           cntrl.Name = "BS_Cntrl_PressSensor-1" Or cntrl.Name = "BS_Cntrl_PressSensor-2" Then
            For Each tmpControl As Control In cntrl.Controls
                If TypeOf tmpControl Is Button Then
                    AddHandler tmpControl.MouseDown, AddressOf Btn_Snd_GrphEdit_Click
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Column 7 is the control name, columns 14 and 15 the position, column 5 the input number, and
    ''' column 18 a comma-separated list of input functions.
    ''' </summary>
    Private Function Create_InputControllerDK45MKIIControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim cntrl As New DK_InputControllerDK45MKII
        Dim tmpStringArray() As String = tmpRow(18).ToString.Split(CChar(","))

        With cntrl
            .Name = CStr(tmpRow.Item(7))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .SetInputNo = CStr(tmpRow.Item(5))
            .InputFunctions = tmpStringArray
            .BackColor = Color.White
        End With

        Return cntrl
    End Function

    ''' <summary>
    ''' Uses the same column layout as the DK45MKII input controller, but builds a
    ''' DK_InputController411.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim cntrl As New DK_InputController411
        Dim tmpStringArray() As String = tmpRow(18).ToString.Split(CChar(","))

        With cntrl
            .Name = CStr(tmpRow.Item(7))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .SetInputNo = CStr(tmpRow.Item(5))
            .InputFunctions = tmpStringArray
            .BackColor = Color.White
        End With

        Return cntrl
    End Function

    ''' <summary>
    ''' The mask array is set as SetStringsMask next to the screen variable names taken from column
    ''' 18.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim cntrl As New DK_ScreenSelection
        Dim tmpStrMsk As UInt32() = New UInteger(5) {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0, &H180UI, &H40UI}
        Dim tmpStringArray() As String = tmpRow(18).ToString.Split(CChar(","))

        With cntrl
            .Name = CStr(tmpRow.Item(7))
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))
            .ScreenVariables = tmpStringArray

            .BackColor = Color.White
            .SetStringsMask = tmpStrMsk
        End With

        Return cntrl
    End Function

    ''' <summary>
    ''' Column 4 is the parameter name and column 5 its unit. Columns 8 to 12 are the low limit,
    ''' high limit, default value, divide ratio and increment. FirstLowLimit keeps the raw column 8
    ''' value whatever the signedness.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim cntrl As New DK_ComboControl3

        With cntrl
            .Name = CStr(tmpRow.Item(7))
            .ParameterUnit = CStr(tmpRow.Item(5))
            .ParameterName = CStr(tmpRow.Item(4))
            .FirstLowLimit = CInt(CUInt(tmpRow.Item(8)))

            ' Three ways to get LowLimit. "UNSIGNED" in column 3 uses column 8 as it is. A divide
            ' ratio of 50 or 500 uses the negated high limit, so a high limit of 1000 gives -1000.
            ' Otherwise &HFFFF is subtracted from column 8, so 65035 gives -500.
            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow.Item(8))
            ElseIf CInt(tmpRow.Item(11)) = 50 Or (CInt(tmpRow.Item(11)) = 500) Then
                .LowLimit = CInt(-CUInt(tmpRow.Item(9)))
            Else
                .LowLimit = CInt(CUInt(tmpRow.Item(8)) - &HFFFF)
            End If

            .HighLimit = CInt(tmpRow.Item(9))
            .DefaultValue = CInt(tmpRow.Item(10))
            .DivideRatio = CInt(CDbl(tmpRow.Item(11)))
            .IncrementValue = CInt(tmpRow.Item(12))
            .BackColor = Color.White
            .Left = CInt(tmpRow.Item(14))
            .Top = CInt(tmpRow.Item(15))

            ' UpdateAll is called only after every limit, ratio and position has been set, so the
            ' control is refreshed from the complete values.
            .UpdateAll()
        End With

        Return cntrl
    End Function
#End Region


End Class
End Namespace
