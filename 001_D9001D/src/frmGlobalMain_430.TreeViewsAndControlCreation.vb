' Builds the configuration screen of the main form from the XML device file DeviceFiles\DK430.xml,
' which sits beside the executable. The file is loaded into DT_Config, and three of its tables
' drive the build in order: TableEditor rows become hidden TabControls on Pnl_Main,
' TableGroupBoxEditor rows become GroupBoxes on their tab pages, and ParameterControlObjects rows
' become typed parameter controls inside those group boxes. Each row is matched to its parent by
' name. Every created parameter control is also kept in ParameterControlsList. The same
' TableEditor rows fill TrVw_Configuration with one node per table and one child per page caption.
Imports System.IO
Imports DK_MultiControls

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form


    Private Sub Tab_Scada_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged

        ' VB's Or evaluates both comparisons. Selecting the Harmonics or Scope page calls
        ' AddJob(2, 0, True), and selecting any other page calls RemoveJob(2).
        If Me.Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Me.Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If

    End Sub

    Private Sub ConfigurationTab_Click(sender As Object, e As System.EventArgs) Handles Me.SelectedIndexChanged
        Dim tcSender As TabControl = CType(sender, TabControl)
    End Sub

    ''' <summary>
    ''' The order matters: AddTabControls reads DT_Tables, DT_GroupBoxes and DT_ParameterControls,
    ''' which LoadDeviceFilesForForms fills, and LoadTreeviews reads DT_Config after the read.
    ''' </summary>
    Private Sub InitFormControls()
        Me.LoadDeviceFilesForForms()
        Me.AddTabControls()
        Me.LoadTreeviews()
    End Sub

    Private Sub LoadDeviceFilesForForms()
        ' Any read failure is swallowed here, so the three table fields keep whatever they held
        ' before. If the file lacks one of the named tables, that field is Nothing.
        Try
            Dim configFile As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DeviceFiles\DK430.xml"
            DT_Config.ReadXml(configFile)
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430_LoadDeviceFilesForForms() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' TreeviewLoadDataFromTable is only called when the TableEditor table exists. An exception it
    ''' throws part way leaves the nodes added so far in the tree.
    ''' </summary>
    Private Sub LoadTreeviews()
        Try
            If DT_Config.Tables("TableEditor") IsNot Nothing Then
                TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
            End If
        Catch ex As Exception

            If False Then MessageBox.Show("frmGlobalMain_430/LoadTreeviews() -->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '-------------------------
    ' Configuration Treeview
    '-------------------------
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        ' Each row gives one top-level node: column 1 is its text, column 2 is the child count,
        ' and column 3 holds comma-separated child captions. For example, a count of 2 with
        ' "General,Alarms" gives two children. Captions beyond the count are ignored, and a count
        ' larger than the number of captions throws when the index passes the split array.
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then
            Dim tmpNode As TreeNode
            Dim tmpRow As DataRow
            Dim tmpSplit() As String
            For Each tmpRow In dt.Rows
                tmpNode = New TreeNode
                tmpSplit = tmpRow(3).ToString.Split(",")
                tmpNode.Text = tmpRow(1)
                For subNodeCount As Integer = 0 To tmpRow(2) - 1
                    Dim tmpSubNode As New TreeNode
                    tmpSubNode.Text = tmpSplit(subNodeCount)
                    tmpNode.Nodes.Add(tmpSubNode)

                Next
                TrVw_Configuration.Nodes.Add(tmpNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clearing both the panel and ParameterControlsList first lets a rebuild run again without
    ''' leaving duplicate controls in the list.
    ''' </summary>
    Private Sub AddTabControls()
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()
        Dim tmpSplit() As String
        ' This new row is only a placeholder, because each loop pass overwrites it with the real
        ' table row.
        Dim tmpRow As DataRow = DT_Tables.NewRow


        ' Each TableEditor row gives one TabControl: column 0 is its name, which group box rows
        ' refer to in their column 1, column 2 is the page count, and column 3 is the
        ' comma-separated page captions. A control starts hidden and is only placed on the panel
        ' when it has at least one page.
        For tcCount = 0 To DT_Tables.Rows.Count - 1
            Dim tbControl As New TabControl
            tmpRow = DT_Tables.Rows(tcCount)
            tbControl.Name = tmpRow(0)
            tbControl.Dock = DockStyle.Fill
            tbControl.Visible = False
            tmpSplit = tmpRow(3).ToString.Split(",")
            For tabPageCount As Integer = 0 To tmpRow(2) - 1
                Dim tmpTabPage As New TabPage
                tmpTabPage.BackColor = Color.White
                tmpTabPage.AutoScroll = True
                tmpTabPage.Text = tmpSplit(tabPageCount)
                tbControl.TabPages.Add(tmpTabPage)
            Next

            ' Group boxes are built before the tab control is added to the panel. If that build
            ' stops with an exception, the tab control is still added with whatever it already
            ' holds.
            If tmpRow(2) > 0 Then
                AddExistingGroupBoxesToTabControl(tbControl)
                Pnl_Main.Controls.Add(tbControl)
            End If

        Next

        ' Only TabControls are ever added to Pnl_Main, so this loop shows the first one in table
        ' order and leaves the rest hidden.
        For Each tmpTabControl As TabControl In Pnl_Main.Controls
            tmpTabControl.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Group box rows match on column 1 against the tab control's name. Column 2 is the zero-based
    ''' page index, columns 3 and 4 are left and top, columns 5 and 6 are width and height, column 7
    ''' is the caption, and column 0 is the name that parameter rows refer to.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(tbPage As TabControl)
        Try
            For Each tmpRow As DataRow In DT_GroupBoxes.Rows
                If tmpRow(1) = tbPage.Name.ToString Then
                    Dim tmpGrpBx As New GroupBox
                    tmpGrpBx.Name = tmpRow(0)
                    tmpGrpBx.Text = tmpRow(7)
                    tmpGrpBx.Width = tmpRow(5)
                    tmpGrpBx.Height = tmpRow(6)
                    tmpGrpBx.Left = tmpRow(3)
                    tmpGrpBx.Top = tmpRow(4)
                    tmpGrpBx.BackColor = Color.White
                    tmpGrpBx.Visible = True
                    ' The box is filled with its parameter controls before it is placed on its
                    ' page. A page index outside the tab's page range throws, which stops the
                    ' remaining group box rows for this tab control.
                    AddExistingParameterControlsToTabControl(tmpGrpBx)
                    tbPage.TabPages(CInt(tmpRow(2))).Controls.Add(tmpGrpBx)
                End If
            Next
        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/AddExistingGroupBoxesToTabControl()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AddExistingParameterControlsToTabControl(grpBx As GroupBox)

        Try
            ' Parameter rows match on column 13 against the group box name, and column 6 selects
            ' which factory builds the control. An exception from any factory ends the loop, so
            ' later rows for this box are not created.
            For Each tmpRow As DataRow In DT_ParameterControls.Rows

                If tmpRow(13) = grpBx.Name.ToString Then
                    Select Case tmpRow(6)
                        Case "ComboControl"
                            AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(tmpRow))
                        Case "ComboBox"
                            AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(tmpRow))
                        Case "NumericUpDown"
                            AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(tmpRow))
                        Case "CheckBox"
                            AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(tmpRow))
                        Case "MaskedControl"
                            AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(tmpRow))
                        Case "IPSelectControl"
                            AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(tmpRow))
                        Case "UserScreenSelection"
                            AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(tmpRow))
                        Case "InputController"
                            AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(tmpRow))
                        Case "Label"
                            AddParameterControlToSelectedTab(grpBx, Create_Label(tmpRow))
                        Case "ComboControlTemp"
                            AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime_Temp(tmpRow))
                        Case "UserScreenSelection124"
                            AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl124_FirstTime(tmpRow))
                        Case "DataGridView"
                            AddParameterControlToSelectedTab(grpBx, Create_DGVControl_FirstTime(tmpRow))
                        Case "ChannelConfig430"
                            AddParameterControlToSelectedTab(grpBx, Create_ChnConfig_FirstTime(tmpRow))

                        Case Else
                            ' An unknown class name is skipped, and later rows for this group box
                            ' are still created.
                            Continue For
                    End Select
                End If

            Next

        Catch ex As Exception
            If False Then MessageBox.Show("frmGlobalMain_430/AddExistingParameterControlsToTabControl()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' The control is placed in its group box and also added to ParameterControlsList, which gives
    ''' flat access to every parameter control built during one AddTabControls pass.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As System.Windows.Forms.Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub

    ''' <summary>
    ''' Column 5 is passed as the input number. Column 18 is split on commas into the list of input
    ''' functions, and columns 14 and 15 give the position, as in every factory below.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_InputController411
        Dim tmpSplit() As String
        Dim tmpRowString As String = tmpRow(18).ToString
        tmpSplit = tmpRowString.Split(",")
        With tmpControl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .SetInputNo = tmpRow(5)
            .InputFunctions = tmpSplit
            .BackColor = Color.White
        End With
        Return tmpControl
    End Function

    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_ScreenSelection
        Dim tmpSplit() As String
        Dim tmpRowString = tmpRow(18).ToString
        tmpSplit = tmpRowString.Split(",")
        With tmpControl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = tmpSplit
            .BackColor = Color.White
            ' The six mask words are fixed here instead of coming from the row, so every control
            ' of this kind gets the same mask.
            .SetStringsMask = New UInt32() {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}
        End With
        Return tmpControl
    End Function

    Private Function Create_USSSelectControl124_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_ScreenSelection_124
        Dim tmpSplit() As String
        Dim tmpRowString = tmpRow(18).ToString
        tmpSplit = tmpRowString.Split(",")
        With tmpControl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .ScreenVariables = tmpSplit
            .BackColor = Color.White
        End With
        Return tmpControl
    End Function

    Private Function Create_Label(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New Label()
        With tmpControl
            .Name = tmpRow(7)
            ' For labels, column 4 holds the display text instead of a parameter name. No size is
            ' set, so the label keeps its default size.
            .Text = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .Update()
        End With
        Return tmpControl
    End Function

    ''' <summary>
    ''' This is the same as Create_ComboControl_FirstTime except for the conversions: here the
    ''' increment is kept as a Double, so 0.5 stays 0.5, and the unsigned low limit and the default
    ''' are forced through CInt.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime_Temp(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_ComboControl
        With tmpControl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
            .ParameterName = tmpRow(4)
            ' A row not marked UNSIGNED stores its low limit offset by 65535. For example, a
            ' stored 65525 becomes -10, and a stored 65535 becomes 0.
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = CInt(tmpRow(8))
            Else
                .LowLimit = tmpRow(8) - 65535
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = CInt(tmpRow(10))
            ' Converting through CDbl first lets a value written as "10.0" become 10.
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            .IncrementValue = CDbl(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .UpdateAll()
        End With
        Return tmpControl
    End Function


    Private Function Create_DGVControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        ' This is the only factory that reads a size: column 16 is the width and column 17 is the
        ' height.
        Dim tmpControl As New DataGridView
        With tmpControl
            .Name = tmpRow(7)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .Width = tmpRow(16)
            .Height = tmpRow(17)
        End With
        Return tmpControl
    End Function

    Private Function Create_ComboControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_ComboControl
        With tmpControl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
            .ParameterName = tmpRow(4)
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                ' &HFFFFL is 65535, so this gives the same signed mapping as the temp variant,
                ' worked in Long. For example, 65530 becomes -5.
                .LowLimit = CLng(tmpRow(8)) - &HFFFFL
            End If
            .HighLimit = tmpRow(9)
            .DefaultValue = tmpRow(10)
            .DivideRatio = CInt(CDbl(tmpRow(11)))
            ' CInt rounds a fractional increment to the nearest integer, with halves going to the
            ' even integer, so 2.5 becomes 2 and 0.5 becomes 0.
            .IncrementValue = CInt(tmpRow(12))
            .BackColor = Color.White
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .UpdateAll()
        End With
        Return tmpControl
    End Function

    ''' <summary>
    ''' This reads the same columns as the combo control factory, minus the "Cent" unit
    ''' substitution. UpdateControl is called last so that it sees every value set above.
    ''' </summary>
    Private Function Create_NumericControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_NumericUpDown
        With tmpControl
            .Name = tmpRow(7)
            .ParameterUnit = tmpRow(5)
            .ParameterName = tmpRow(4)
            If tmpRow(3) = "UNSIGNED" Then
                .LowLimit = tmpRow(8)
            Else
                .LowLimit = CLng(tmpRow(8)) - &HFFFFL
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
        Return tmpControl
    End Function

    Private Function Create_ComboBoxControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_ComboBox
        Dim tmpSplit() As String
        ' Column 18 is split on commas to give the list of choices, which is set before UpdateAll
        ' runs.
        Dim tmpRowString = tmpRow(18).ToString
        tmpSplit = tmpRowString.Split(",")
        With tmpControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .UpdateList = tmpSplit
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return tmpControl
    End Function

    Private Function Create_CheckBoxControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_CheckBox
        With tmpControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            .BackColor = Color.White
            .UpdateAll()
        End With
        Return tmpControl
    End Function

    Private Function Create_MaskedControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_MaskedBoxControl
        ' Any error while setting properties, for example a failing ChangeMask from column 18, is
        ' swallowed. The partly set control is still returned and added to its group box.
        Try
            With tmpControl
                .Name = tmpRow(7)
                .ParameterName = tmpRow(4)
                .Left = tmpRow(14)
                .Top = tmpRow(15)
                .ChangeMask = tmpRow(18)
                .BackColor = Color.White
                .UpdateControl()
            End With
        Catch ex As Exception

        End Try

        Return tmpControl
    End Function

    Private Function Create_IPSelectControl_FirstTime(ByVal tmpRow As DataRow) As System.Windows.Forms.Control
        Dim tmpControl As New DK_IPSelectControl
        With tmpControl
            .Name = tmpRow(7)
            .ParameterName = tmpRow(4)
            .Left = tmpRow(14)
            .Top = tmpRow(15)
            ' Column 18 holds the address text, and it is set before UpdateAll so that the refresh
            ' uses it.
            .IPasString = tmpRow(18)
            .BackColor = Color.White
            .UpdateAll()
        End With

        Return tmpControl
    End Function


End Class
End Namespace
