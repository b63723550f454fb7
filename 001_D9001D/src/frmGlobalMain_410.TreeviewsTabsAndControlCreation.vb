' Builds the configuration screens from a device XML file and keeps a tree view and the tab
' controls in step. InitFormControls reads the file into DT_Config and, when DT_Tables was found,
' builds one hidden TabControl per TableEditor row. Each control gets its pages, its group boxes
' from TableGroupBoxEditor and its parameter controls from ParameterControlObjects, and then
' TrVw_Configuration gets a root node per row and a child node per page. Rows are joined by name:
' a group box names its TabControl in column 1, and a parameter control names its group box in
' column 13. Selecting a tree node maps the root text back to a TabControl through TableEditor,
' shows only that control, and selects the page whose title equals the child text. A second tree
' and tab pair selects SCADA pages by title and adds or removes job 2 depending on the page.
Imports System.Xml
Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DK_Library_MC
Imports DK_MultiControls.DK_InputController410
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports DK_MultiControls


Namespace D9001D
Partial Public Class frmGlobalMain_410
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region


#Region "Configuration Treeview al Tab selection-Click"

    Private Sub TrVw_Configuration_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Configuration.AfterSelect

        ' A child node names a page, and its parent's text is the TableEditor display name of the
        ' TabControl that holds it. A root node names only the TabControl.
        If TrVw_Configuration.SelectedNode.Parent IsNot Nothing Then
            Dim tCtrl As TabControl
            tCtrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Parent.Text)
            If tCtrl IsNot Nothing Then
                ' The page is found by title, so a child node whose text matches no page title
                ' yields -1 from CheckIfTabPageSelected.
                tCtrl.SelectTab(CheckIfTabPageSelected(tCtrl, TrVw_Configuration.SelectedNode.Text))
            End If
        Else
            Dim tCtrl As TabControl
            tCtrl = CheckIfTabIsVisible(TrVw_Configuration.SelectedNode.Text)
            If tCtrl IsNot Nothing Then
                ' Clicking a root node always opens the first page of its TabControl.
                tCtrl.SelectTab(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the zero-based position of the first page whose title equals nName, or -1 when none
    ''' match. For example, with pages "P1" and "P2", the name "P2" gives 1.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Int32
        Dim iResult As Int32 = 0
        For Each tbPage As TabPage In tabCnt.TabPages
            If tbPage.Text = nName Then
                Return iResult
            End If
            iResult += 1
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Each TabControl's Name is looked up in TableEditor column 0, and its column 1 display text
    ''' is compared with tName. On a match, every TabControl in Pnl_Main is hidden and only the
    ''' matched one is shown, so at most one is visible after a hit. With no match, visibility is
    ''' left unchanged and Nothing is returned, which the caller treats as "do nothing".
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control
        For Each conTrl As TabControl In Pnl_Main.Controls 'Check all controls which are tabControl

            If FindTabName_InTableEditor(conTrl.Name) IsNot Nothing Then
                If tName = FindTabName_InTableEditor(conTrl.Name) Then ' if tabName matches tabControl name in table editor.
                    For Each xtbCnt As TabControl In Pnl_Main.Controls
                        xtbCnt.Visible = False
                    Next
                    conTrl.Visible = True
                    Return conTrl
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Maps a TabControl name (column 0) to its display text (column 1) by a linear scan; the first
    ''' matching row wins. For example, a row ("tcA", "Inputs", 2, "P1,P2") turns "tcA" into
    ''' "Inputs". Returns Nothing when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim tmpResult As String = Nothing
        For Each tmpRow As DataRow In DT_Tables.Rows
            If tmpRow.Item(0) = tName Then
                Return tmpRow.Item(1)
            End If
        Next
        Return tmpResult
    End Function

    Private Sub TrVw_Scada_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        ' Only child nodes change the page. If several pages share the node's title, the loop
        ' leaves the last of them selected.
        If TrVw_Scada.SelectedNode.Parent IsNot Nothing Then
            For Each xTab As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = xTab.Text Then
                    Tab_Scada.SelectedTab = xTab
                End If
            Next
        End If
    End Sub

    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        ' Job 2 runs only while the Harmonics or Scope page is selected. Moving to any other page
        ' removes it, so switching between the two keeps calling AddJob.
        If Tab_Scada.TabPages(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Tab_Scada.TabPages(Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If
    End Sub
#End Region

    Private Sub ConfigurationTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        Dim newTab As TabControl
        newTab = sender
    End Sub

#Region "Initialization of Device Screens, TestBriefs TestBlocks etc."

#Region "Initialize Forms and Controls"
    ''' <summary>
    ''' The order matters: the XML must be loaded before the tab controls and tree are built from
    ''' its tables. The tab build is skipped when TableEditor could not be read.
    ''' </summary>
    Private Sub InitFormControls()
        LoadDeviceFilesForForms()

        If DT_Tables IsNot Nothing Then
            AddTabControls()
        End If
        LoadTreeviews()

    End Sub

    Private Sub LoadDeviceFilesForForms()
        Try
            Dim DT_Path As String
            ' The device file is read from a DeviceFiles folder beside the running assembly, not
            ' from the current working directory.
            DT_Path = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\DeviceFiles\" & "DK410.xml"
            DT_Config.ReadXml(DT_Path)

            ' A missing table leaves the matching field Nothing. A failed read is reported only
            ' when EXCEPTION_MSG_PERMISSION is True, and otherwise is silent.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410_LoadDeviceFilesForForms() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    Private Sub LoadTreeviews()
        Try
            If DT_Config.Tables("TableEditor") IsNot Nothing Then
                ' Reads TableEditor straight from DT_Config, so the tree is built from the same
                ' rows as the tab controls, and root texts match what FindTabName_InTableEditor
                ' returns.
                TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION = True Then
                MessageBox.Show("frmGlobalMain_410/LoadTreeviews() -->" & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

#End Region

#Region "Treeview Load data from Datatable and CheckNode Check Tree view Object"
    ''' <summary>
    ''' Column 1 becomes the root text. Column 2 is the number of children, and column 3 is a comma
    ''' list of child titles that must hold at least that many entries. Clearing first means a
    ''' reload replaces the nodes rather than appending to them.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then
            For Each dtRow As DataRow In dt.Rows
                Dim xTreeNode As New TreeNode
                Dim xList As String() = dtRow(3).ToString.Split(",")
                xTreeNode.Text = dtRow(1)
                For xi As Integer = 0 To dtRow(2) - 1
                    Dim xyTreeNode As New TreeNode
                    xyTreeNode.Text = xList(xi)
                    xTreeNode.Nodes.Add(xyTreeNode)
                Next
                TrVw_Configuration.Nodes.Add(xTreeNode)

            Next
        End If
    End Sub

#End Region

#Region "Adding/Removal of Tab Controls/ParameterControls to Tab Controls"

#Region "Add the Tab Controls and Parameters to Table Controls"

#Region "Add Tab Controls"
    Private Sub AddTabControls()
        ' Clearing the panel and ParameterControlsList together keeps the list in step with the
        ' controls actually on screen when the screens are rebuilt.
        Pnl_Main.Controls.Clear()

        ParameterControlsList.Clear()

        Dim tmpRow As DataRow = DT_Tables.NewRow
        For x As Integer = 0 To DT_Tables.Rows.Count - 1
            Dim tb_Control As New TabControl
            tmpRow = DT_Tables.Rows(x)
            ' The control's Name is TableEditor column 0, which is the key that group box rows
            ' (column 1) and FindTabName_InTableEditor use to find it.
            tb_Control.Name = tmpRow.Item(0)
            Dim xList As String() = tmpRow(3).ToString.Split(",")
            tb_Control.Dock = DockStyle.Fill
            tb_Control.Visible = False
            For xi As Integer = 0 To tmpRow(2) - 1  'Strings in table must start with 0.
                Dim ttb_Page As New TabPage
                ttb_Page.BackColor = Color.White
                ttb_Page.AutoScroll = True
                ttb_Page.Text = xList(xi)
                tb_Control.TabPages.Add(ttb_Page)
            Next
            ' A row whose page count is zero gets no TabControl in the panel, so its tree root
            ' finds nothing to show when selected.
            If tmpRow(2) > 0 Then
                AddExistingGroupBoxesToTabControl(tb_Control)
                Pnl_Main.Controls.Add(tb_Control)
            End If

        Next

        ' Shows only the first TabControl that was added, leaving the rest hidden until chosen
        ' from the tree.
        For Each tb_Cntrl As TabControl In Pnl_Main.Controls
            tb_Cntrl.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Column 2 of a group box row is the zero-based page index and must be below the control's
    ''' page count. Columns 3 to 6 give left, top, width and height, and column 7 gives the caption.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)


        For Each nsRow As DataRow In DT_GroupBoxes.Rows
            If nsRow(1) = tbPage.Name.ToString Then
                Dim nGrbx As New GroupBox
                nGrbx.Name = nsRow(0)
                nGrbx.Text = nsRow(7)
                nGrbx.Width = nsRow(5)
                nGrbx.Height = nsRow(6)
                nGrbx.Left = nsRow(3)
                nGrbx.Top = nsRow(4)
                nGrbx.BackColor = Color.White
                nGrbx.Visible = True
                ' The box is filled with its parameter controls before it is placed on its page.
                AddExistingParameterControlsToTabControl(nGrbx)
                tbPage.TabPages.Item(CInt(nsRow(2))).Controls.Add(nGrbx)
            End If
        Next
    End Sub
#End Region

#Region "Add Parameter Controls"

    ''' <summary>
    ''' Rows of ParameterControlObjects are matched to the box by column 13, and column 6 picks the
    ''' control type. An unknown type is skipped, and later rows for this box are still added.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        ' Each row for this box is routed through AddParameterControlToSelectedTab, so every
        ' created control is both placed in the box and recorded in ParameterControlsList.
        For Each dtRow As DataRow In DT_ParameterControls.Rows
            If dtRow(13) = grpBx.Name.ToString Then
                Select Case dtRow(6)
                    Case "ComboControl" ' Combo Control
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(dtRow))
                    Case "ComboBox" ' Combo Control
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(dtRow))
                    Case "NumericUpDown" ' Numeric Control
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(dtRow))
                    Case "CheckBox" ' Checkbox Control
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(dtRow))

                    Case "MaskedControl" ' Masked Control
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(dtRow))

                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(dtRow))

                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(dtRow))

                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(dtRow))

                    Case "Label"
                        AddParameterControlToSelectedTab(grpBx, Create_Label(dtRow))

                    Case "ComboControlTemp"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime_Temp(dtRow))

                    Case "UserScreenSelection124"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl124_FirstTime(dtRow))

                    Case "DataGridView"
                        AddParameterControlToSelectedTab(grpBx, Create_DGVControl_FirstTime(dtRow))
                    Case "OutputController"
                        AddParameterControlToSelectedTab(grpBx, Create_OutputControl_FirstTime(dtRow))
                    Case "CmbControlD410Alarms"
                        AddParameterControlToSelectedTab(grpBx, Create_CmbControlD410Alarms_FirstTime(dtRow))
                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_ButtonControl_FirstTime(dtRow))
                    Case Else
                        Continue For

                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' ParameterControlsList collects all parameter controls across every tab, in the order the
    ''' rows are read.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub

    ''' <summary>
    ''' Column 5 is used as the input number and column 18 as a comma list of input functions.
    ''' Columns 14 and 15 place the control inside its group box, as in the other factories.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim xINPUTCONTROL As New DK_MultiControls.DK_InputController410()

        Dim xList As String() = tmpRow(18).ToString.Split(",")

        With xINPUTCONTROL
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = xList
            .BackColor = Color.White
        End With
        Return xINPUTCONTROL
    End Function

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim xSSC As New DK_MultiControls.DK_ScreenSelection()

        ' Column 18 is split on commas to give the screen variable list.
        Dim xList As String() = tmpRow(18).ToString.Split(",")

        With xSSC
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = xList
            .BackColor = Color.White
            ' The same fixed mask array is given to every DK_ScreenSelection. The 124 variant
            ' below receives no mask.
            Dim tmpStringMask() As UInt32 = {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}
            .SetStringsMask = tmpStringMask
        End With
        Return xSSC
    End Function

    Private Function Create_USSSelectControl124_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim xSSC As New DK_MultiControls.DK_ScreenSelection_124()

        Dim xList As String() = tmpRow(18).ToString.Split(",")

        With xSSC
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = xList
            .BackColor = Color.White
        End With
        Return xSSC
    End Function

    Private Function Create_Label(ByVal tmpRow As DataRow) As Control
        Dim xLabel As New Label()
        With xLabel
            .Name = tmpRow(7)
            ' For a label, column 4 holds the displayed text rather than a parameter name.
            .Text = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .Update()
        End With
        Return xLabel
    End Function

    Private Function Create_ComboControl_FirstTime_Temp(ByVal tmpRow As DataRow) As Control
        Dim xCBX_Control As New DK_MultiControls.DK_ComboControl
        With xCBX_Control
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            ' The unit text "Cent" is shown as "°C"; every other unit is kept as stored.
            If .ParameterUnit = "Cent" Then
                .ParameterUnit = "°C"
            End If
            .ParameterName = tmpRow(4)

            ' Any value other than "UNSIGNED" shifts the stored low limit down by 65535. For
            ' example, 65530 becomes -5, and 65535 becomes 0.
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = tmpRow(8) - 65535

            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            ' The divide ratio is parsed as a Double and then rounded to an integer, so "2.5"
            ' gives 2 under the banker's rounding used by CInt.
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            ' The increment keeps its fraction here; the other combo factories use CInt, which
            ' turns 0.5 into 0.
            .IncrementValue = Convert.ToDouble(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)

            ' UpdateAll is called after every property has been set, so the control refreshes with
            ' the final limits, default and unit.
            .UpdateAll()
        End With
        Return xCBX_Control
    End Function
#End Region


    ''' <summary>
    ''' Only the grid uses columns 16 and 17, for its width and height; the other controls keep
    ''' their own default size.
    ''' </summary>
    Private Function Create_DGVControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim grCntrl As New DataGridView
        With grCntrl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .Width = tmpRow(16)
            .Height = tmpRow(17)
        End With
        Return grCntrl
    End Function

    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim xCBX_Control As New DK_MultiControls.DK_ComboControl
        With xCBX_Control
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            If .ParameterUnit = "Cent" Then
                .ParameterUnit = "°C"
            End If
            .ParameterName = tmpRow(4)

            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                ' CUInt makes the stored low limit unsigned before 65535 is taken away. The result
                ' is a Long, so 65530 gives -5 without wrapping.
                .LowLimit = CUInt(tmpRow(8)) - 65535
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            ' CInt rounds the increment to a whole number, unlike the Temp variant.
            .IncrementValue = CInt(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .UpdateAll()
        End With
        Return xCBX_Control
    End Function

    ''' <summary>
    ''' Reads the same columns in the same way as Create_ComboControl_FirstTime, but builds a
    ''' DK_CmbControlD410Alarms instead.
    ''' </summary>
    Private Function Create_CmbControlD410Alarms_FirstTime(ByVal tmpRow As DataRow) As Control
        Dim xCBX_Control As New DK_MultiControls.DK_CmbControlD410Alarms
        With xCBX_Control
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            If .ParameterUnit = "Cent" Then
                .ParameterUnit = "°C"
            End If
            .ParameterName = tmpRow(4)

            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CUInt(tmpRow(8)) - 65535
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
        Return xCBX_Control
    End Function

#End Region

#End Region
#End Region


End Class
End Namespace
