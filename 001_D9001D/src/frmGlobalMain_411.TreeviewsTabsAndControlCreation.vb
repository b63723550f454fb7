' Builds the main form's configuration UI from an XML device description and keeps it in step with
' the tree views and the read/write buttons. InitFormControls loads the DeviceFiles XML into
' DT_Config first. AddTabControls then reads DT_Tables, DT_GroupBoxes and DT_ParameterControls to
' create one hidden TabControl per table row, with its pages, group boxes and parameter controls,
' and LoadTreeviews builds the configuration tree from the same TableEditor rows. A tree selection
' finds the TabControl whose name maps to the node's caption, shows only that one and picks the
' matching page. The same partial class also sends the boot register write, sizes the status-strip
' progress bar for a transfer, and toggles the read, write and RTC buttons.
Imports System.IO
Imports System.Threading
Imports System.Reflection

Imports System.Data
Imports System.Xml

Namespace D9001D
Partial Public Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

#Region "Global variables"




    ''' <summary>
    ''' Returns True when a connection exists and the exchange raises nothing, and False when not
    ''' connected. On an exception it shows the message and rethrows, so the caller gets the
    ''' exception rather than the False value. The Modbus write-single-register frame is built into
    ''' MBTxBuf, and its status byte is passed on to ExchangeInputAndOutputReports.
    ''' </summary>
    Private Function SendBootCommand_411() As Boolean
        SendBootCommand_411 = True
        Dim status As Byte = 0

        ClrMBVars()

        If (ConnectStatus) Then

            MBRegisterDataVar = 1
            SetMBVars(&H4006, 1, 1)
            status = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)
            Try
                ' FindTheHid runs only while myDeviceDetected is False, so a device found earlier
                ' is reused on later calls.
                If Not myDeviceDetected Then
                    myDeviceDetected = FindTheHid()
                End If

                If myDeviceDetected Then
                    ExchangeInputAndOutputReports(status)
                End If
            Catch Exc As Exception
                SendBootCommand_411 = False
                MsgBox(Exc.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' A positive MBUsbPcktDly blocks the call until TimeOutFlag turns True or
            ' AllLoopEnable turns False. DoEvents lets queued window messages run on this thread
            ' meanwhile, and the short Sleep keeps the loop from spinning at full speed.
            If MBUsbPcktDly > 0 Then
                'Protocol is USB
                'TimeOut status check
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                While (Not TimeOutFlag) And AllLoopEnable
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(2)
                End While
            End If
        Else
            SendBootCommand_411 = False
        End If


    End Function 'SendBootCommand_411


    ''' <summary>
    ''' Sizes the progress bar in transfer steps. For serial, SCADA and TCP/IP the maximum is
    ''' BlckCnt * Cfc, so the defaults give 32, while USB divides the total register count by the
    ''' per-packet size. Any other connection type leaves max at 0. Passing sts = False hides and
    ''' resets the bar without touching Maximum.
    ''' </summary>
    Public Sub SetPrgrssBrVal(ByVal sts As Boolean, Optional ByVal RegCnt As Integer = 64, Optional ByVal BlckCnt As Integer = 32, Optional ByVal Cfc As Integer = 1, Optional ByVal RdWr As Integer = 0)
        'sts = true => Ser progress bar visible
        'sts = false => Probress bar invisible
        'RegCnt = how many Modbus Registers/Addresses are need to be written for specific group of setings. For first case 64
        '(actually up to 62)
        'BlckCnt = how many blocks of data are need to be sent (or recevied) to achieve that (RegCnt). For First case is
        '(RegCnt * BlckCnt) / 64 (actually / 62)
        'Cfc = Communication couter variable (how many time we have to repeat Data Blocks Tx/Rx in order to get the same date back,
        'step forward or back...)

        Dim max As Integer
        Dim TmpInt As Integer

        Try
            If sts Then
                Select Case ConnectionDataPack.ConnectionType
                    Case ConnectionTypes.SERIAL
                        max = BlckCnt * Cfc
                    Case ConnectionTypes.SCADA
                        max = BlckCnt * Cfc
                    Case ConnectionTypes.TCPIP
                        max = BlckCnt * Cfc
                    Case ConnectionTypes.USB
                        ' USB example with the defaults: 64 * 32 = 2048. A read gives 2048 \ 28 =
                        ' 73 with remainder 4, so max becomes (73 + 1) * 1 = 74. A write gives
                        ' 2048 \ 26 = 78 with remainder 20, so max is 79. If TmpInt <=
                        ' UsbMaxDataSize, max stays 0.
                        TmpInt = RegCnt * BlckCnt
                        If RdWr = 0 Then 'This is for the read operation
                            UsbMaxDataSize = 28
                        Else 'This is for the write operation
                            UsbMaxDataSize = 26
                        End If
                        If (TmpInt > UsbMaxDataSize) Then
                            ' CByte throws when the quotient or the quotient + 1 exceeds 255. The catch
                            ' below absorbs that, and the bar is left unchanged.
                            max = CByte(TmpInt \ UsbMaxDataSize) * Cfc 'Integer division
                            If (TmpInt Mod UsbMaxDataSize) > 0 Then
                                'in case that 64 is not divisible with BlckCnt
                                max = CByte((TmpInt \ UsbMaxDataSize) + 1) * Cfc
                            End If
                        End If
                End Select

                ' PrgrsBarCnt restarts at zero along with the bar, and Maximum is set before Value
                ' so that Value 0 fits the new range.
                PrgrsBarCnt = 0
                TlStrpPrgrssBr.Maximum = max
                TlStrpPrgrssBr.Value = 0
                TlStrpPrgrssBr.Visible = True
            Else
                TlStrpPrgrssBr.Visible = False
                TlStrpPrgrssBr.Value = 0
            End If

        Catch ex As Exception
            If False Then
                MessageBox.Show("frmGlobalMain_411/SetPrgrssBrVal() ->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every TabControl listed in MainForm_ConfigurationTabs together.
    ''' </summary>
    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        For Each tb As TabControl In MainForm_ConfigurationTabs
            tb.Enabled = state
        Next
    End Sub

    ''' <summary>
    ''' ReadUniqIDFromDevice runs only after ReadFromDevice returns, and the 100 ms Sleep blocks the
    ''' UI thread between the two requests.
    ''' </summary>
    Private Sub Btn_RdFrmDev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_RdFrmDev.Click

        ReadFromDevice()

        'wait a moment and read UniqID
        System.Threading.Thread.Sleep(100)
        ReadUniqIDFromDevice()

    End Sub

    Private Sub Btn_WrToDev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_WrToDev.Click

        WriteToDevice()

    End Sub

    ''' <summary>
    ''' The "Just..." states first call back with AllDisable so that only their own pair stays
    ''' on. ReadAvaible and WriteAvaible leave the other buttons as they were.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        Select Case state
            Case ReadWriteButtonsState.JustRead
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True
            Case ReadWriteButtonsState.JustWrite
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                ' The RTC set button follows the write buttons: it is enabled in JustWrite,
                ' WriteAvaible and AllAvaible, and disabled by AllDisable. After JustRead it stays
                ' off, because that case disables everything first.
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
    ''' Tree node captions come from TableEditor column 1, while TabControls are named by column 0,
    ''' so CheckIfTabIsVisible maps each control name back to its caption to match the node. A child
    ''' node selects the page with its own text inside its parent's TabControl, and a top-level node
    ''' opens page 0. If no TabControl matches, the panel is left as it was.
    ''' </summary>
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect
        Dim tmpTab As TabControl

        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then 'Only if its SubItem
            tmpTab = CType(CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text), TabControl)

            If tmpTab IsNot Nothing Then
                tmpTab.SelectTab(CheckIfTabPageSelected(tmpTab, TrVw_Configuration.SelectedNode.Text))
            End If

        Else 'Main Item Case
            tmpTab = CType(CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text), TabControl)
            If tmpTab IsNot Nothing Then
                tmpTab.SelectTab(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the zero-based index of the first page whose text equals nName, or -1 when none
    ''' does. For pages "General", "Limits", "Limits" and nName "Limits", the result is 1.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim cnt As Integer = 0

        For Each subItem As TabPage In tabCnt.TabPages
            If subItem.Text = nName Then
                Return cnt
            End If
            cnt += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Every child of Pnl_Main is enumerated as a TabControl, which holds because AddTabControls
    ''' puts only TabControls there. On the first match, all panel TabControls are hidden and only
    ''' the match is shown, so exactly one stays visible. Without a match, visibility is untouched
    ''' and Nothing is returned.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control

        For Each tmpTab As TabControl In Pnl_Main.Controls
            If FindTabName_InTableEditor(tmpTab.Name) IsNot Nothing Then
                If (tName = FindTabName_InTableEditor(tmpTab.Name)) Then
                    'If found one

                    For Each ctrl As TabControl In Pnl_Main.Controls
                        ctrl.Visible = False
                    Next

                    'Select it
                    tmpTab.Visible = True
                    Return tmpTab
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a TabControl name (TableEditor column 0) to its caption (column 1) by a linear scan. It
    ''' returns the first match, or Nothing when no row has that name.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim tmp As String = Nothing

        For Each tmpRow As DataRow In DT_Tables.Rows
            'compare tab name with tree view selected Node/Subnode OK
            If (tmpRow.Item(0) = tName) Then
                Return CStr(tmpRow.Item(1))
            End If
        Next

        Return tmp
    End Function

    ''' <summary>
    ''' Only child nodes act. Every page whose text equals the node text is selected in turn, so
    ''' with duplicate page names the last one ends up selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TrVw_Scada.AfterSelect

        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then 'only if its SubItem
            For Each tp As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = tp.Text Then 'compare tab name with tree selected Node/Subnode
                    Tab_Scada.SelectedTab = tp      'tree vew selected Node/Subnode matching procedure
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' AddJob is called on every switch to Harmonics or Scope, including a move directly from one
    ''' of those two pages to the other.
    ''' </summary>
    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Tab_Scada.SelectedIndexChanged

        If Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope" Then
            'If disturbance recorder tab is selected add job to Scada Job list
            AddJob(Jobs.ReadScopeAndTHD, Nothing, True)
        Else
            'If disturbance recorder tab isn't selected, remove last job from Scada Job list
            RemoveJob(Jobs.ReadScopeAndTHD)
        End If

    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SelectedIndexChanged

        Dim tmpT As TabControl = CType(sender, TabControl)

    End Sub

    ''' <summary>
    ''' The order is required: the XML tables must be loaded before AddTabControls reads them. The
    ''' tree is built afterwards from the same TableEditor table, so node captions match the
    ''' TabControls already in the panel.
    ''' </summary>
    Private Sub InitFormControls()

        LoadDeviceFilesForForms()

        AddTabControls()

        LoadTreeviews()

    End Sub

    ''' <summary>
    ''' Reads DeviceFiles\DK411.xml next to the executing assembly into DT_Config, which must
    ''' already exist. A read error is shown, and the three tables are then left unassigned.
    ''' </summary>
    Private Sub LoadDeviceFilesForForms()

        Dim path As String

        Try

            ' The path is taken from the executing assembly's folder rather than the current
            ' directory, so the file is found however the program is started.
            path = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            path += "\DeviceFiles\DK411.xml"

            ' ReadXml fills the existing DT_Config DataSet, and the three tables are then picked
            ' out by name; a table missing from the XML becomes Nothing.
            DT_Config.ReadXml(path)
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Without a TableEditor table the tree is left untouched, since clearing happens only inside
    ''' TreeviewLoadDataFromTable.
    ''' </summary>
    Private Sub LoadTreeviews()

        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        Else
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Each row becomes a top-level node titled by column 1, with children named from the comma
    ''' list in column 3, taking as many as column 2 says. For count 2 and list
    ''' "Inputs,Outputs,Relays", only Inputs and Outputs are added, and a count larger than the list
    ''' raises an index error. Rows with count 0 still get a node, though AddTabControls adds no
    ''' TabControl for them.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)

        Dim tvn, tvnChld As TreeNode
        Dim dtR As DataRow

        ' Clearing first means a reload replaces the nodes instead of appending duplicates.
        TrVw_Configuration.Nodes.Clear()

        If dt IsNot Nothing Then
            For Each dtR In dt.Rows
                tvn = New TreeNode

                Dim AllNodes() As String
                AllNodes = dtR.Item(3).ToString.Split(",")
                tvn.Text = CStr(dtR.Item(1))

                'it is (-1) because first is name of Tree View entry and others are subitems
                For i As Integer = 0 To CInt(dtR.Item(2) - 1)
                    tvnChld = New TreeNode
                    tvnChld.Text = AllNodes(i)
                    tvn.Nodes.Add(tvnChld)
                Next

                TrVw_Configuration.Nodes.Add(tvn)
            Next
        End If


    End Sub

    Private Sub AddTabControls()

        Dim tmpStr() As String
        Dim tabCntrl As TabControl
        Dim tbPg As TabPage

        ' The panel and ParameterControlsList are both emptied, so a rebuild does not leave
        ' controls from an earlier load registered.
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()

        Dim rw As DataRow = DT_Tables.NewRow

        For i As Integer = 0 To (DT_Tables.Rows.Count - 1)
            tabCntrl = New TabControl
            rw = DT_Tables.Rows(i)

            ' The TabControl is named by TableEditor column 0; FindTabName_InTableEditor later
            ' uses this name to find the caption shown in the tree.
            tabCntrl.Name = CStr(rw(0))
            tabCntrl.Dock = DockStyle.Fill
            tabCntrl.Visible = False

            tmpStr = rw(3).ToString.Split(",")

            For j = 0 To CInt(rw(2) - 1)
                tbPg = New TabPage
                tbPg.BackColor = Color.White
                tbPg.AutoScroll = True
                tbPg.Text = tmpStr(j)
                tabCntrl.TabPages.Add(tbPg)
            Next

            ' Only rows with at least one page get group boxes and a place in the panel; for other
            ' rows the new TabControl is dropped.
            If rw(2) > 0 Then
                ' Add existing group boxes
                AddExistingGroupBoxesToTabControl(tabCntrl)
                Pnl_Main.Controls.Add(tabCntrl)
            End If
        Next

        ' Every TabControl was added hidden, so this loop shows only the first one and then stops.
        For Each tbCntrlPge As TabControl In Pnl_Main.Controls
            tbCntrlPge.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' A group box row belongs to this TabControl when column 1 equals its name. Column 2 is the
    ''' zero-based page index, columns 3 to 6 give left, top, width and height, and column 7 gives
    ''' the caption. A page index beyond the created pages raises an error.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)

        For Each tmpRowGrpBx As DataRow In DT_GroupBoxes.Rows
            If tmpRowGrpBx(1) = tbPage.Name.ToString Then
                Dim tmpGrpBx As GroupBox = New GroupBox

                tmpGrpBx.Name = CStr(tmpRowGrpBx(0))
                tmpGrpBx.Text = CStr(tmpRowGrpBx(7))
                tmpGrpBx.Width = CInt(tmpRowGrpBx(5))
                tmpGrpBx.Height = CInt(tmpRowGrpBx(6))
                tmpGrpBx.Left = CInt(tmpRowGrpBx(3))
                tmpGrpBx.Top = CInt(tmpRowGrpBx(4))
                tmpGrpBx.BackColor = Color.White
                tmpGrpBx.Visible = True

                ' Parameter controls are created inside the group box before it is placed on the
                ' page, and their rows are matched by the name already set from column 0.
                AddExistingParameterControlsToTabControl(tmpGrpBx)

                tbPage.TabPages.Item(CInt(tmpRowGrpBx(2))).Controls.Add(tmpGrpBx)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rows are matched to the group box by column 13, and column 6 selects the control type. An
    ''' unknown type is skipped, and later rows for this group box are still created.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)

        For Each tmpRowGrpBx As DataRow In DT_ParameterControls.Rows
            If tmpRowGrpBx(13) = grpBx.Name.ToString Then
                ' Both ComboControl and ComboControl3 rows produce a DK_ComboControl3.
                Select Case tmpRowGrpBx(6)
                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRowGrpBx))
                    Case "ComboControl3"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRowGrpBx))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(tmpRowGrpBx))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(tmpRowGrpBx))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(tmpRowGrpBx))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(tmpRowGrpBx))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(tmpRowGrpBx))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(tmpRowGrpBx))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(tmpRowGrpBx))
                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(tmpRowGrpBx))
                    Case Else
                        Continue For
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Each created control is placed in its group box and recorded in ParameterControlsList, which
    ''' AddTabControls clears. It is then given any extra handlers.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
        AddExtEventHandlers(cntrl)
    End Sub

    ''' <summary>
    ''' Only the control with this exact name is affected. Its direct TrackBar and NumericUpDown
    ''' children get a MouseDown handler; controls nested deeper are not visited.
    ''' </summary>
    Private Sub AddExtEventHandlers(ByVal cntrl As Control)

        'Current Transformer Ratio Multiplier
        If cntrl.Name = "CBK_Cntrl_CurrentTrf.Ratio_Mul" Then

            For Each CtrlInGrp As Control In cntrl.Controls
                If (TypeOf (CtrlInGrp) Is TrackBar) Or (TypeOf (CtrlInGrp) Is NumericUpDown) Then
                    AddHandler CtrlInGrp.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf CurrTrfRatioMulEventHandler)
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Column 7 names the control, columns 14 and 15 place it, column 5 sets the input number, and
    ''' column 18 supplies the comma-separated function list.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim InputEnumList() As String

        Create_ICSelectControl_FirstTime = New DK_MultiControls.DK_InputController411

        InputEnumList = tmpRow(18).ToString.Split(",")


        With CType(Create_ICSelectControl_FirstTime, DK_MultiControls.DK_InputController411)
            .Name = CStr(tmpRow(7))
            .Left = CInt(tmpRow(14))
            .Top = CInt(tmpRow(15))
            .SetInputNo = CStr(tmpRow(5))
            .InputFunctions = InputEnumList
            .BackColor = Color.White
        End With

    End Function


    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim USSFuncList() As String
        Dim tmpSetStrMask() As UInteger

        Create_USSSelectControl_FirstTime = New DK_MultiControls.DK_ScreenSelection
        USSFuncList = tmpRow(18).ToString.Split(",")

        With CType(Create_USSSelectControl_FirstTime, DK_MultiControls.DK_ScreenSelection)
            .Name = CStr(tmpRow(7))
            .Left = CInt(tmpRow(14))
            .Top = CInt(tmpRow(15))

            .ScreenVariables = USSFuncList

            .BackColor = Color.White

            ' The six-element mask is fixed here rather than read from the row, so every screen
            ' selection control gets the same value.
            tmpSetStrMask = New UInteger() {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}
            .SetStringsMask = tmpSetStrMask

        End With
    End Function


    ''' <summary>
    ''' Reads the name from column 7, the unit from 5 and the parameter name from 4. Columns 8 to 12
    ''' give the low limit, high limit, default, divide ratio and increment, and 14 and 15 give the
    ''' position. UpdateAll runs last, so it sees every property already set.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Create_ComboControl_FirstTime = New DK_MultiControls.DK_ComboControl3

        With CType(Create_ComboControl_FirstTime, DK_MultiControls.DK_ComboControl3)
            .Name = CStr(tmpRow(7))
            .ParameterUnit = CStr(tmpRow(5))
            .ParameterName = CStr(tmpRow(4))

            ' A row not marked UNSIGNED has 65535 subtracted from its stored low limit: 65526
            ' becomes -9 and 0 becomes -65535. Only the low limit is adjusted; the high limit and
            ' default are used as stored.
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow(8))
            Else
                .LowLimit = CInt(CLng(tmpRow(8)) - &HFFFFL)
            End If

            .HighLimit = CInt(tmpRow(9))
            .DefaultValue = CInt(tmpRow(10))
            .DivideRatio = CDbl(tmpRow(11))
            .IncrementValue = CInt(tmpRow(12))

            .BackColor = Color.White
            .Left = CInt(tmpRow(14))
            .Top = CInt(tmpRow(15))
            .UpdateAll()
        End With
    End Function

    ''' <summary>
    ''' Reads the same row columns as Create_ComboControl_FirstTime, including the signed low-limit
    ''' adjustment, and calls UpdateControl once everything is set.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Create_NumericControl_FirstTime = New DK_MultiControls.DK_NumericUpDown

        With CType(Create_NumericControl_FirstTime, DK_MultiControls.DK_NumericUpDown)
            .Name = CStr(tmpRow(7))
            .ParameterUnit = CStr(tmpRow(5))
            .ParameterName = CStr(tmpRow(4))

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
            .UpdateControl()
        End With

    End Function

    ''' <summary>
    ''' Column 18's comma list fills the list, and column 4 gives the parameter name. Unlike the
    ''' numeric controls, no limits or unit are read.
    ''' </summary>
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim SetOutDescList() As String

        Create_ComboBoxControl_FirstTime = New DK_MultiControls.DK_ComboBox
        SetOutDescList = tmpRow(18).ToString.Split(",")


        With CType(Create_ComboBoxControl_FirstTime, DK_MultiControls.DK_ComboBox)
            .Name = CStr(tmpRow(7))
            .ParameterName = CStr(tmpRow(4))
            .UpdateList = SetOutDescList
            .Left = CInt(tmpRow(14))
            .Top = CInt(tmpRow(15))
            .BackColor = Color.White
            .UpdateAll()
        End With
    End Function

#End Region

#Region "Main Form Controls"

#End Region

End Class
End Namespace
