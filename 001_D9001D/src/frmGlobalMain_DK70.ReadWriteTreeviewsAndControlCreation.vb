' Builds the configuration screen from an XML device file and keeps it in step with two tree
' views. Tables are read first, then one hidden TabControl per TableEditor row is filled with
' pages, group boxes and parameter controls, and the tree is then built from the same rows.
' Clicking a tree node shows the matching TabControl and page. The rows are linked by name: a
' group box row names its TabControl in column 1, and a parameter row names its group box in
' column 13. The file also sets which read/write buttons are enabled and adds or removes job 2
' when the SCADA tab changes.
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports DK_MultiControls
Imports System.Threading
Imports System.IO
Namespace D9001D
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form


    Private Sub EngageAllConfigutaionTabs(ByVal state As Boolean)
        ' Turns every TabControl in MainForm_ConfigurationTabs on or off together, so callers can
        ' lock all configuration input at once.
        For Each tb As TabControl In MainForm_ConfigurationTabs
            tb.Enabled = state
        Next
    End Sub
    Private Sub Btn_RdFrmDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_RdFrmDev.Click
        ReadFromDevice()
        ' Blocks the UI thread for 100 ms after ReadFromDevice returns.
        Thread.Sleep(100)


    End Sub
    Private Sub Btn_WrToDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WrToDev.Click
        WriteToDevice()

    End Sub
    ''' <summary>
    ''' Only AllDisable sets buttons to False; every other state only sets them to True, so a
    ''' button enabled by an earlier call stays enabled.
    ''' </summary>
    Private Sub Set_ReadWriteButtons(ByVal state As ReadWriteButtonsState)
        ' The method only ever sets Enabled on the four read/write buttons and, through
        ' FindCompSetEnable, on Btn_Cntrl_SET_RTC. That button is always switched together with
        ' the write buttons.
        Select Case state
            Case ReadWriteButtonsState.JustRead

                ' Clearing every button first means that after JustRead only the two read buttons
                ' are on, unlike ReadAvaible, which leaves earlier enabled buttons as they were.
                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_RdFrmDev.Enabled = True
                Btn_RdFrmFile.Enabled = True

            Case ReadWriteButtonsState.JustWrite

                Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)
                Btn_WrToDev.Enabled = True
                Btn_WrToFile.Enabled = True
                FindCompSetEnable("Btn_Cntrl_SET_RTC", True, "Tbp_Controls_Module", 2, "GrpBx_Module_Time_RTC")

            ' ReadAvaible, WriteAvaible and AllAvaible only add to what is already enabled and
            ' never disable anything.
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
    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect

        ' A child node is a tab page: its parent's text picks the TabControl and its own text
        ' picks the page. A root node shows its TabControl at page 0.
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tabCtrl As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If tabCtrl IsNot Nothing Then
                ' If no page text matches, CheckIfTabPageSelected gives -1, which is what is
                ' passed to SelectTab here.
                tabCtrl.SelectTab(CheckIfTabPageSelected(tabCtrl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim tab As TabControl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If tab IsNot Nothing Then
                tab.SelectTab(0)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the index of the first page whose text equals nName, or -1 if none does; for pages
    ''' "General","Alarms" and nName "Alarms" the result is 1.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer
        Dim x As Integer = 0
        For Each tabPage As TabPage In tabCnt.TabPages
            If tabPage.Text = nName Then
                Return x
            End If
            x += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Despite the name, this changes visibility. It maps each panel TabControl's name to its
    ''' display text (column 1 of TableEditor), and on a match it hides every TabControl in the
    ''' panel and shows only that one. With no match nothing is hidden and Nothing is returned.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        For Each tab As TabControl In Pnl_Main.Controls
            ' The lookup is run twice per TabControl, once to test for Nothing and once to
            ' compare.
            If FindTabName_InTableEditor(tab.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(tab.Name) Then
                    'Need to set all others to invicible first
                    For Each t As TabControl In Pnl_Main.Controls
                        t.Visible = False
                    Next
                    tab.Visible = True
                    Return tab
                End If
            End If

        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Linear scan of TableEditor: column 0 holds the TabControl name and column 1 its display
    ''' text. A name with no row gives Nothing.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim tabName As String = Nothing
        For Each row As DataRow In DT_Tables.Rows
            If row(0) = tName Then
                Return row(1)
            End If
        Next
        Return tabName
    End Function

    Private Sub TrVw_Scada_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        ' Root nodes are ignored. The loop does not stop at a match, so if two pages share the
        ' text the last one is selected.
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            ' If is not root
            For Each tabPage As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = tabPage.Text Then
                    Tab_Scada.SelectedTab = tabPage
                End If
            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        ' Job 2 is queued only while the Harmonics or Scope page is showing, and is removed when
        ' any other page is selected.
        If (Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics") Or (Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope") Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If
    End Sub
    Private Sub ConfigurationTab_Click(ByVal sender As Object, _
                                       ByVal e As EventArgs) Handles Me.SelectedIndexChanged
        Dim tab = CType(sender, TabControl)
    End Sub
    Private Sub InitFormControls()

        ' Order matters: AddTabControls reads DT_Tables and DT_GroupBoxes, which
        ' LoadDeviceFilesForForms sets, and the tree texts must match the TabControl display texts
        ' built from the same rows.
        LoadDeviceFilesForForms()
        AddTabControls()
        LoadTreeviews()
    End Sub
    Private Sub LoadDeviceFilesForForms()
        Dim strDevicePath As String
        Try
            ' The XML is read from a DeviceFiles folder beside the running assembly, not from the
            ' working directory.
            strDevicePath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) + "\DeviceFiles\DKM70.xml"

            DT_Config.ReadXml(strDevicePath)
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            ' Any failure in the read or table lookup is only reported; the three table fields
            ' keep whatever they held before.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub LoadTreeviews()
        ' The tree is left untouched when the TableEditor table was not loaded.
        If DT_Config.Tables("TableEditor") IsNot Nothing Then
            TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
        End If
    End Sub
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        ' Clearing first lets this run again without duplicating roots.
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                Dim nRoot As New TreeNode
                Dim itemsList As String() = dr(3).ToString.Split(",")
                nRoot.Text = dr(1)
                ' Column 2 is the page count and column 3 the comma list of page names. With 3 and
                ' "A,B,C" the root gets children A, B, C. The count must not exceed the number of
                ' names, or itemsList(i) is out of range.
                For i As Integer = 0 To dr(2) - 1
                    Dim nNode As New TreeNode
                    nNode.Text = itemsList(i)
                    nRoot.Nodes.Add(nNode)
                Next
                TrVw_Configuration.Nodes.Add(nRoot)
            Next
        End If
    End Sub
    Private Sub AddTabControls()
        ' Rebuilding starts from an empty panel and an empty ParameterControlsList, so controls
        ' from an earlier build are not kept or counted twice.
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear() 'Clear all ParameterControls from Existing page

        Dim localRow As DataRow = DT_Tables.NewRow

        For j As Integer = 0 To DT_Tables.Rows.Count - 1
            Dim newTabCntrl As New TabControl
            localRow = DT_Tables.Rows(j)
            newTabCntrl.Name = localRow(0)
            newTabCntrl.Dock = Windows.Forms.DockStyle.Fill
            ' Every TabControl starts hidden; only the first one added is shown at the end, and
            ' tree selection switches visibility later.
            newTabCntrl.Visible = False
            ' Uses the same column 2 count and column 3 name list as the tree, so tree children
            ' and tab pages line up one to one.
            Dim tabPageItemsList As String() = localRow(3).ToString.Split(",")
            For i As Integer = 0 To localRow(2) - 1
                Dim newTabPage As New TabPage
                newTabPage.BackColor = Color.White
                newTabPage.AutoScroll = True
                newTabPage.Text = tabPageItemsList(i)

                newTabCntrl.TabPages.Add(newTabPage)
            Next
            ' A row with zero pages gets no TabControl in the panel, so its tree root later finds
            ' nothing to show.
            If localRow(2) > 0 Then
                AddExistingGroupBoxesToTabControl(newTabCntrl)
                Pnl_Main.Controls.Add(newTabCntrl)
            End If
        Next
        ' Shows only the first TabControl in the panel, so the form opens with one visible
        ' configuration set.
        For Each tab As TabControl In Pnl_Main.Controls

            tab.Visible = True
            Exit For
        Next
    End Sub
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)

        For Each grp As DataRow In DT_GroupBoxes.Rows
            ' A group box row belongs to this TabControl when column 1 equals its name. Column 2
            ' is the page index, columns 3–6 give left, top, width and height, and column 7 the
            ' caption.
            If grp(1) = tbPage.Name.ToString() Then

                Dim grpBx As New GroupBox
                grpBx.Name = grp(0)
                grpBx.Text = grp(7)
                grpBx.Width = grp(5)
                grpBx.Height = grp(6)
                grpBx.Left = grp(3)
                grpBx.Top = grp(4)
                grpBx.BackColor = Color.White
                grpBx.Visible = True
                ' Parameter controls are filled in before the group box is put on its page, and
                ' they are matched by the group box name set just above.
                AddExistingParameterControlsToTabControl(grpBx)
                tbPage.TabPages(CInt(grp(2))).Controls.Add(grpBx)


            End If
        Next

    End Sub
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)


        For Each r As DataRow In DT_ParameterControls.Rows
            ' Column 13 names the owning group box and column 6 the control class. Rows are
            ' created in table order.
            If r(13) = grpBx.Name.ToString() Then

                Dim compType = r(6)

                Select Case compType
                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(r))
                    ' ComboControl and ComboControl3 both build the same DK_ComboControl3.
                    Case "ComboControl3"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(r))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(r))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(r))
                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(r))
                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(r))
                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(r))
                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(r))
                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(r))
                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(r))
                    Case "WeeklyList"
                        AddParameterControlToSelectedTab(grpBx, Create_WeeklyListControl_FirstTime(r))
                    Case "InputControllerDK70"
                        AddParameterControlToSelectedTab(grpBx, Create_InputControllerDK70Control_FirstTime(r))
                    Case "ButtonSender"    '17.07.2013
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonSenderControl_FirstTime(r))
                        '26.05.2015
                    Case "PressureScheduler"
                        AddParameterControlToSelectedTab(grpBx, Create_PressureSchedulerControl_FirstTime(r))
                    Case "PressureSchedulerDK70"
                        AddParameterControlToSelectedTab(grpBx, Create_PressureSchedulerDK70Control_FirstTime(r))
                    Case Else
                        ' An unknown class name is skipped, and later rows for this group box
                        ' are still created.
                        Continue For
                End Select

            End If
        Next
    End Sub
    ''' <summary>
    ''' Every created control is placed in its group box, recorded in ParameterControlsList, and
    ''' then given any extra handlers, in that order.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
        AddExtEventHandlers(cntrl)
    End Sub
    Private Sub AddExtEventHandlers(ByVal cntrl As Control)

        ' Only these nine sensor controls get extra handlers. Every Button directly inside them
        ' has its MouseDown routed to Btn_Snd_GrphEdit_Click.
        If (cntrl.Name = "BS_Cntrl_PressSensor-1") Or (cntrl.Name = "BS_Cntrl_PressSensor-2") Or (cntrl.Name = "BS_Cntrl_PressSensor-3") Or (cntrl.Name = "BS_Cntrl_PressSensor-4") Or _
           (cntrl.Name = "BS_Cntrl_TempSensor-1") Or (cntrl.Name = "BS_Cntrl_TempSensor-2") Or (cntrl.Name = "BS_Cntrl_TempSensor-3") Or (cntrl.Name = "BS_Cntrl_TempSensor-4") Or _
           (cntrl.Name = "BS_Cntrl_PT100TempSensor") Then

            For Each c As Control In cntrl.Controls
                If TypeOf (c) Is Button Then
                    AddHandler c.MouseDown, AddressOf Btn_Snd_GrphEdit_Click


                End If
            Next

        End If
    End Sub
    Private Function Create_InputControllerDK70Control_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_InputControllerDK70
        ' Column 18 holds the comma-separated function names, and column 5 the input number.
        Dim OptsList As String() = tmpRow(18).ToString.Split(",")
        With tempContrl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = OptsList
            .BackColor = System.Drawing.Color.White
        End With
        Return tempContrl
    End Function
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_InputController411
        Dim OptsList As String() = tmpRow(18).ToString.Split(",")
        With tempContrl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = OptsList
            .BackColor = System.Drawing.Color.White
        End With
        Return tempContrl
    End Function
    ''' <summary>
    ''' Column 18 here is the list of screen variables; the mask array is set the same way for every
    ''' instance.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_ScreenSelection
        Dim OptsList As String() = tmpRow(18).ToString.Split(",")
        With tempContrl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = OptsList
            .BackColor = System.Drawing.Color.White
            .SetStringsMask = New UInt32() {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}

        End With
        Return tempContrl
    End Function
    ''' <summary>
    ''' Columns: 4 name text, 5 unit, 3 sign type, 8 low raw, 9 high, 10 default, 11 divide ratio,
    ''' 12 increment, 14/15 position.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_ComboControl3

        With tempContrl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            ' FirstLowLimit always keeps column 8 as read, before any signed adjustment.
            .FirstLowLimit = CUInt(tmpRow(8))
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                ' For signed rows with a divide ratio of 50 or 500 the low limit mirrors the high
                ' limit: a column 9 of 1000 gives -1000.
                If CInt(tmpRow(11)) = 50 Or CInt(tmpRow(11)) = 500 Then
                    .LowLimit = -CUInt(tmpRow(9))
                Else
                    ' Other signed rows offset the raw value by 65535: a column 8 of 65436 gives
                    ' 65436 - 65535 = -99.
                    .LowLimit = CUInt(tmpRow(8)) - 65535
                End If
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            ' Column 11 is read as a Double and then rounded to an Integer, so "10.0" becomes 10.
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))
            .BackColor = System.Drawing.Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            ' UpdateAll is called only after every property has been set.
            .UpdateAll()
        End With
        Return tempContrl


    End Function
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_NumericUpDown

        With tempContrl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                ' The signed low limit uses the same 65535 offset as the combo control, but has no
                ' divide-ratio special case.
                .LowLimit = CUInt(tmpRow(8)) - 65535
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CInt(tmpRow(12))
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = System.Drawing.Color.White
            ' UpdateControl runs last, after limits, ratio and position are set.
            .UpdateControl()
        End With
        Return tempContrl

    End Function
    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim tempContrl As New DK_ComboBox
        ' The option texts come from column 18 split on commas; UpdateAll follows once the list
        ' and name are set.
        Dim OptsList As String() = tmpRow(18).ToString.Split(",")
        With tempContrl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .UpdateList = OptsList
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = System.Drawing.Color.White
            .UpdateAll()
        End With
        Return tempContrl
    End Function

End Class
End Namespace
