' Builds the form's configuration screens from a device XML file. The file is read into
' DataTables, then each table row becomes a hidden TabControl in Pnl_Main, whose pages are filled
' with group boxes and parameter controls described by two further tables. A tree view is filled
' from the same table rows. InitFormControls fixes the order, and the tab builders depend on the
' DT_Tables, DT_GroupBoxes and DT_ParameterControls fields set by the loader. Every parameter
' control created is also kept in ParameterControlsList, and the tree and tab event handlers
' switch which TabControl or page is shown.
Imports System.IO ' For Path
Imports System.Reflection ' For Assembly class
Imports DK_MultiControls
Namespace D9001D
Partial Public Class frmGlobalMain_408
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the zero-based index of the first tab page whose text equals nName, or -1 when none
    ''' matches; for example, pages "A","B","C" with nName "B" give 1.
    ''' </summary>
    Private Function CheckIfTabPageSelected(ByVal tabCnt As TabControl, ByVal nName As String) As Integer


        Dim tpNum As Integer = 0
        For Each tp As TabPage In tabCnt.TabPages
            If tp.Text = nName Then
                Return tpNum
            End If
            tpNum += 1
        Next

        Return -1


    End Function

    ''' <summary>
    ''' Maps each TabControl's name to its display name through FindTabName_InTableEditor, and on a
    ''' match with tName makes that TabControl the only visible child of Pnl_Main and returns it;
    ''' returns Nothing when no table matches. The typed For Each expects Pnl_Main to hold only
    ''' TabControls, which is all AddTabControls puts there.
    ''' </summary>
    Private Function CheckIfTabIsVisible(ByVal tName As String) As Control


        Dim ctrl As TabControl


        For Each tbCtrl As TabControl In Pnl_Main.Controls

            If (FindTabName_InTableEditor(tbCtrl.Name) IsNot Nothing) Then
                If tName = FindTabName_InTableEditor(tbCtrl.Name) Then
                    ' Every child is hidden first so that only the matched TabControl remains
                    ' visible.
                    For Each ctrl In Pnl_Main.Controls
                        ctrl.Visible = False
                    Next
                    tbCtrl.Visible = True
                    Return tbCtrl
                End If
            End If
        Next

        Return Nothing

    End Function

    ''' <summary>
    ''' Linear scan of DT_Tables: column 0 holds the internal name (used as the TabControl name) and
    ''' column 1 the display name returned; Nothing comes back when no row matches.
    ''' </summary>
    Private Function FindTabName_InTableEditor(ByVal tName As String) As String
        Dim tbName As String = Nothing

        ' First find table name.
        For Each row As DataRow In DT_Tables.Rows
            If row(0) = tName Then
                Return row(1)
            End If
        Next
        ' If table name is not found then return nothing.
        Return tbName
    End Function

    ''' <summary>
    ''' Only nodes with a parent (page entries, not table entries) change the selected tab; the loop
    ''' does not stop at a match, so when several pages share a text the last one is selected.
    ''' </summary>
    Private Sub TrVw_Scada_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TrVw_Scada.AfterSelect
        Dim tempnode As TreeNode
        tempnode = TrVw_Scada.SelectedNode

        If (Not tempnode.Parent Is Nothing) Then

            For Each tp As TabPage In Tab_Scada.TabPages
                If TrVw_Scada.SelectedNode.Text = tp.Text Then
                    Tab_Scada.SelectedTab = tp
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Job 2 is scheduled only while the "Harmonics" or "Scope" page is selected and is removed for
    ''' any other page; both sides of the non-short-circuit Or are evaluated.
    ''' </summary>
    Private Sub Tab_Scada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab_Scada.SelectedIndexChanged
        If Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Harmonics" Or Tab_Scada.TabPages.Item(Tab_Scada.SelectedIndex).Text = "Scope" Then
            AddJob(2, 0, True)
        Else
            RemoveJob(2)
        End If
    End Sub

    Private Sub ConfigurationTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SelectedIndexChanged
        Dim tbCntrl As TabControl = CType(sender, TabControl)
    End Sub


#Region "TabControls_408"
    ''' <summary>
    ''' Order matters: the XML must be loaded before tabs are built, since AddTabControls and the
    ''' tree loader read the tables it fills.
    ''' </summary>
    Private Sub InitFormControls()


        LoadDeviceFilesForForms() ' Load device xml to fill DataTables
        AddTabControls() ' Add tabs to Panel
        LoadTreeviews() ' Load Treeviews

    End Sub

    Private Sub LoadDeviceFilesForForms()
        Try

            ' The device file is looked up in a DeviceFiles folder next to the running assembly,
            ' not in the current working directory.
            Dim strAppLocation As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location) & "\DeviceFiles\DK408.xml"
            ' If reading fails, the error is shown only when EXCEPTION_MSG_PERMISSION is set, and the three
            ' tables below are not assigned.
            DT_Config.ReadXml(strAppLocation)
            ' Fields are taken from DT_Config by table name; a missing table leaves the matching
            ' field Nothing.
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410_LoadDeviceFilesForForms() -->" & vbNewLine _
                    & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The tree is filled only when the TableEditor table exists; any exception is swallowed unless
    ''' EXCEPTION_MSG_PERMISSION is set.
    ''' </summary>
    Private Sub LoadTreeviews()
        Try
            If DT_Config.Tables("TableEditor") IsNot Nothing Then
                TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
            End If
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_410/LoadTreeviews() -->" & vbNewLine _
                    & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The tree is cleared first, so a reload replaces it. For each row, column 1 is the parent
    ''' text, column 2 the number of children and column 3 a comma-separated list of their names;
    ''' for example, 3 and "Gen,Net,Alarm" yield three child nodes. Extra names beyond the count are
    ''' ignored, while a count larger than the list throws and stops the load.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(ByVal dt As DataTable)
        TrVw_Configuration.Nodes.Clear()
        If dt IsNot Nothing Then
            Dim newNode As TreeNode
            For Each row As DataRow In dt.Rows
                newNode = New TreeNode()

                ' Split string into field1,field2,field3 and put it in array.
                Dim tempCol = row(3).ToString().Split(",")
                newNode.Text = row(1) ' Parent
                For i As Integer = 0 To row(2) - 1
                    Dim newSubNode As New TreeNode()
                    newSubNode.Text = tempCol(i)
                    newNode.Nodes.Add(newSubNode)
                Next
                TrVw_Configuration.Nodes.Add(newNode)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Panel and ParameterControlsList are both cleared so a repeated call does not duplicate
    ''' controls. Each DT_Tables row gives a hidden TabControl named from column 0, with column 2
    ''' pages titled from the comma list in column 3. This method has no handler, so any exception
    ''' reaches its caller.
    ''' </summary>
    Private Sub AddTabControls()
        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()
        Dim vPages As TabControl

        Dim tempRow As DataRow = DT_Tables.NewRow()
        For hh As Integer = 0 To DT_Tables.Rows.Count - 1
            vPages = New TabControl
            tempRow = DT_Tables.Rows(hh)
            vPages.Name = tempRow(0)
            vPages.Dock = DockStyle.Fill
            vPages.Visible = False
            Dim tempCol = tempRow(3).ToString().Split(",")
            For jj As Integer = 0 To tempRow(2) - 1
                Dim vTabPage As New TabPage
                vTabPage.BackColor = Color.White
                vTabPage.AutoScroll = True
                vTabPage.Text = tempCol(jj)
                vPages.TabPages.Add(vTabPage)

            Next
            ' A table with zero pages gets no group boxes and never reaches the panel, so it
            ' cannot be shown.
            If tempRow(2) > 0 Then

                Call AddExistingGroupBoxesToTabControl(vPages)
                Pnl_Main.Controls.Add(vPages)

            End If

        Next

        ' Only the first TabControl added becomes visible, giving an initial screen; the rest stay
        ' hidden until selected.
        Dim vPagesCnt As TabControl
        For Each vPagesCnt In Pnl_Main.Controls
            vPagesCnt.Visible = True
            Exit For
        Next

    End Sub
    ''' <summary>
    ''' Each DT_GroupBoxes row whose column 1 equals the TabControl name becomes a GroupBox: column
    ''' 0 name, 7 caption, 5 and 6 width and height, 3 and 4 left and top, and column 2 the
    ''' zero-based page index. An exception ends the loop for this TabControl, but group boxes
    ''' already added stay.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(ByVal tbPage As TabControl)




        Try
            For Each row As DataRow In DT_GroupBoxes.Rows
                If row(1) = tbPage.Name.ToString Then
                    Dim grpBx As New GroupBox
                    grpBx.Name = row(0)
                    grpBx.Text = row(7)
                    grpBx.Width = row(5)
                    grpBx.Height = row(6)
                    grpBx.Left = row(3)
                    grpBx.Top = row(4)
                    grpBx.BackColor = Color.White
                    grpBx.Visible = True
                    ' Controls are added to the group box before it is placed on its page.
                    Call AddExistingParameterControlsToTabControl(grpBx)
                    ' A page index outside the pages created from column 2 throws and is handled
                    ' by the Catch below.
                    tbPage.TabPages(CInt(row(2))).Controls.Add(grpBx)

                End If

            Next
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/AddExistingGroupBoxesToTabControl()" & vbNewLine _
                    & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Each DT_ParameterControls row whose column 13 names this group box is created by the factory
    ''' chosen from the class name in column 6. An exception escaping a factory ends the loop for
    ''' this group box, leaving controls already added.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(ByVal grpBx As GroupBox)
        Try
            For Each row As DataRow In DT_ParameterControls.Rows
                If row(13) = grpBx.Name.ToString Then
                    Select Case row(6)
                        Case "ComboControl"
                            Call AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(row))
                        Case "ComboBox"
                            Call AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(row))
                        Case "NumericUpDown"
                            Call AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(row))
                        Case "CheckBox"
                            Call AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(row))
                        Case "MaskedControl"
                            Call AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(row))
                        Case "IPSelectControl"
                            Call AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(row))
                        Case "UserScreenSelection"
                            Call AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(row))
                        Case "InputController"
                            Call AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(row))
                        Case "Label"
                            Call AddParameterControlToSelectedTab(grpBx, Create_Label(row))
                        Case "ComboControlTemp"
                            Call AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime_Temp(row))
                        Case "UserScreenSelection124"
                            Call AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl124_FirstTime(row))
                        Case "DataGridView"
                            Call AddParameterControlToSelectedTab(grpBx, Create_DGVControl_FirstTime(row))
                        Case "OutputController"
                            Call AddParameterControlToSelectedTab(grpBx, Create_OutputControl_FirstTime(row))
                        Case "CmbControlD410Alarms"
                            Call AddParameterControlToSelectedTab(grpBx, Create_CmbControlD410Alarms_FirstTime(row))
                        Case Else
                            ' An unknown class name is skipped, and later rows for this group box
                            ' are still created.
                            Continue For
                    End Select

                End If
            Next

        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/AddExistingParameterControlsToTabControl()" & vbNewLine _
                    & ex.Message _
                     , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' The control is both parented to the group box and recorded in ParameterControlsList, the
    ''' list AddTabControls clears before rebuilding.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(ByVal grpBx As GroupBox, ByVal cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)

    End Sub

    ''' <summary>
    ''' Row layout shared by these factories: column 7 name, 14 and 15 left and top; here column 5
    ''' is the input number and column 18 a comma-separated list of input functions. On an exception
    ''' the control is still returned, set up only as far as the failing step, and gets added
    ''' anyway.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim ICCntrl As New DK_MultiControls.DK_InputController410

        Try

            Dim InputFunctionsList = tmpRow(18).ToString().Split(",")


            With ICCntrl
                .Name = tmpRow(7)
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))
                .SetInputNo = tmpRow(5)
                .InputFunctions = InputFunctionsList
                .BackColor = Color.White
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_ICSelectControl_FirstTime()" & vbNewLine _
                   & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return ICCntrl
    End Function
    ''' <summary>
    ''' Same layout as the input controller, with column 18 giving the screen variables; a fixed
    ''' six-element mask is then assigned.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim USSCntrl As New DK_ScreenSelection

        Try
            Dim USSVariablesList = tmpRow(18).ToString().Split(",")

            With USSCntrl
                .Name = tmpRow(7)
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))
                .ScreenVariables = USSVariablesList
                .BackColor = Color.White
                Dim tmpMask() As UInteger = {&HE7FFFFFFUI, &HFFFFFFBDUI, &HFFFFFFFFUI, &H0UI, &H180UI, &H40UI}
                .SetStringsMask = tmpMask
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_USSSelectControl_FirstTime()" & vbNewLine _
                   & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return USSCntrl
    End Function
    ''' <summary>
    ''' Same as the other screen selection factory but for the 124 control, which gets no mask.
    ''' </summary>
    Private Function Create_USSSelectControl124_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim USSCntrl As New DK_ScreenSelection_124

        Try
            Dim USSVariablesList = tmpRow(18).ToString().Split(",")

            With USSCntrl
                .Name = tmpRow(7)
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))
                .ScreenVariables = USSVariablesList
                .BackColor = Color.White
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_USSSelectControl124_FirstTime()" & vbNewLine _
                   & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return USSCntrl
    End Function
    ''' <summary>
    ''' The label's text comes from column 4, the same column the combo factory uses for the
    ''' parameter name.
    ''' </summary>
    Private Function Create_Label(ByVal tmpRow As DataRow) As Control

        Dim theLabel As New Label

        Try

            With theLabel

                .Name = tmpRow(7)
                .Text = tmpRow(4)
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))
                .Update()

            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_Label()" & vbNewLine _
                    & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return theLabel
    End Function

    ''' <summary>
    ''' Column 5 is the unit, with "Cent" turned into a degree sign followed by C; column 4 is the
    ''' parameter name. Limits come from columns 8 and 9, default from 10, divide ratio from 11 and
    ''' increment from 12. UpdateAll runs last, after every property is set.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime_Temp(ByVal tmpRow As DataRow) As Control

        Dim cmbCntrl As New DK_MultiControls.DK_ComboControl

        Try
            With cmbCntrl
                .Name = tmpRow(7)
                .ParameterUnit = tmpRow(5)
                If .ParameterUnit = "Cent" Then
                    .ParameterUnit = ChrW(176) & "C"
                End If

                .ParameterName = tmpRow(4)

                ' Any type other than "UNSIGNED" has 65535 subtracted from the stored low limit;
                ' for example, a stored 65525 gives -10.
                If tmpRow(3) = "UNSIGNED" Then
                    .LowLimit = tmpRow(8)
                Else
                    .LowLimit = tmpRow(8) - 65535
                End If

                .HighLimit = tmpRow(9)
                .DefaultValue = CInt(tmpRow(10))
                .DivideRatio = CDbl(tmpRow(11))
                .IncrementValue = Convert.ToDouble(tmpRow(12))

                .BackColor = Color.White
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))

                .UpdateAll()
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_ComboControl_FirstTime_Temp()" & vbNewLine _
                     & ex.Message _
                     , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return cmbCntrl
    End Function

    ''' <summary>
    ''' Unlike the other factories, the grid also takes its width and height from columns 16 and 17.
    ''' </summary>
    Private Function Create_DGVControl_FirstTime(ByVal tmpRow As DataRow) As Control

        Dim dgv As New DataGridView

        Try
            With dgv
                .Name = tmpRow(7)
                .Left = CInt(tmpRow(14))
                .Top = CInt(tmpRow(15))
                .Width = CInt(tmpRow(16))
                .Height = CInt(tmpRow(17))
            End With
        Catch ex As Exception
            If EXCEPTION_MSG_PERMISSION Then
                MessageBox.Show("frmGlobalMain_408/Create_DGVControl_FirstTime()" & vbNewLine _
                    & ex.Message _
                    , MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return dgv
    End Function
#End Region


End Class
End Namespace
