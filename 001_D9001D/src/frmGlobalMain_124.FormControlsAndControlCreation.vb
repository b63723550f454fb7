' Builds the device parameter editor from an XML description and can switch the fixed screen
' captions to Turkish. InitFormControls loads the language-specific XML into DT_Config and its
' three tables, then AddTabControls creates tab controls, pages, group boxes and parameter
' controls from those tables, and LoadTreeviews lists the same tables in a tree. DT_Tables,
' DT_GroupBoxes and DT_ParameterControls are shared state: the loader fills them and the builders
' read them, so loading must come first. Each parameter control built here is added both to its
' group box and to ParameterControlsList.
Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits System.Windows.Forms.Form

#Region "Change component names for Turkish"

    ''' <summary>
    ''' Only reassigns captions on controls that already exist. The indexed accesses assume Chart1
    ''' and Chart_THD each have at least one title, TabCnt_Counters has at least three pages,
    ''' Main_TabLeft has at least two pages and TrVw_Scada has at least one root node; otherwise the
    ''' indexing throws.
    ''' </summary>
    Private Sub ChangeComponentNameForTR()

        Lbl_Mains_Cap_PhtN.Text = "Faz-Nötr Gerilimler"
        Lbl_Mains_Cap_PhtPh.Text = "Faz-Faz Gerilimler"
        Lbl_Mains_Cap_Cur.Text = "Akımlar"
        Lbl_Mains_Cap_FrqNCur.Text = "Frekans/Nötr Akım"

        Lbl_Mains_Nm_Hz_NA.Text = "Frekans"
        Lbl_Mains_Nm_A_NCur.Text = "Nötr Akım"

        Lbl_Mains_Cap_P.Text = "Aktif Güç(P)"
        Lbl_Mains_Cap_Q.Text = "Reaktif Güç(Q)"
        Lbl_Mains_Cap_S.Text = "Görünen Güç(S)"
        Lbl_Mains_Cap_Pf.Text = "Güç Faktörü"

        Label81.Text = "Giriş No"
        Label347.Text = "Çıkış No"
        Label80.Text = "Fonksiyon Adı"
        Label346.Text = "Fonksiyon Adı"
        Label79.Text = "Durum"
        Label345.Text = "Durum"
        Lbl_Input_fnc_1.Text = "Dijital Giriş"
        Lbl_Input_fnc_2.Text = "Dijital Giriş"
        Lbl_Output_fnc_1.Text = "Dijital Çıkış"
        Lbl_Output_fnc_2.Text = "Dijital Çıkış"

        ' Only the first title of each chart is renamed; any further titles keep their text.
        Chart1.Titles(0).Text = "Osiloskop"
        Chart_THD.Titles(0).Text = "Harmonikler"

        Lbl_Alarm_Cap_Wrn.Text = "Uyarı"


        Btn_ReadEventLogFromDevice.Text = "Kayıtları Cihazdan Oku"
        Btn_WriteEventsToFile.Text = "Kayıtları Dosyaya Yaz"

        'Counter tab text
        Label1.Text = "Sayaç 1"
        Label2.Text = "Sayaç 2"
        Label3.Text = "Günlük Sayaçlar"

        TabCnt_Counters.TabPages(0).Text = "Sayaçlar"
        TabCnt_Counters.TabPages(1).Text = "Minimum"
        TabCnt_Counters.TabPages(2).Text = "Demand"

        UsrCnt_Demand_IAvg.CounterName = "I Ortalama Demand"

        'User counters
        Label11.Text = "Minimum Değerler"
        Label4.Text = "Maksimum Değerler"

        UsrCnt_kWhImp_1.CounterName = "kWh Import 1"
        UsrCnt_kWhExp_1.CounterName = "kWh Export 1"

        UsrCnt_kWhImp_2.CounterName = "kWh Import 2"
        UsrCnt_kWhExp_2.CounterName = "kWh Export 2"

        UsrCnt_kVArhInd_1.CounterName = "kVArh Endüktif 1"
        UsrCnt_kVArhInd_2.CounterName = "kVArh Endüktif 2"

        UsrCnt_kVArhCap_1.CounterName = "kVArh Kapasitif 1"
        UsrCnt_kVArhCap_2.CounterName = "kVArh Kapasitif 2"

        UsrCnt_Daily_kWh.CounterName = "Günlük kWh"
        UsrCnt_Daily_kVArInd.CounterName = "Günlük kVArh Endüktif"
        UsrCnt_Daily_kVArCap.CounterName = "Günlük KVArh Kapasitif"

        UsrCnt_InputCounter2.CounterName = "Sayaç 1"
        UsrCnt_InputCounter1.CounterName = "Sayaç 2"

        Usrcnt_Min_IAvg.CounterName = "I Ortalama"
        Usrcnt_Min_Freq.CounterName = "Frekans"

        Usrcnt_Min_kWhImp.CounterName = "kWh Import"
        Usrcnt_Min_kWhExp.CounterName = "kWh Export"
        Usrcnt_Min_kVArInd.CounterName = "kVAr Endüktif"

        Usrcnt_Min_kVArCap.CounterName = "kVar Kapasitif"

        Btn_Reset_MinCounters.Text = "Minimum Sayaçlarını Sıfırla"
        Btn_Reset_MaxCounters.Text = "Maksimum Sayaçlarını Sıfırla"

        Main_TabLeft.TabPages(0).Text = "İzleme"
        Main_TabLeft.TabPages(1).Text = "Cihaz Parametreleri"


        ' Only the first root node is renamed; its children and any other roots keep their text.
        TrVw_Scada.Nodes(0).Text = "İzleme"


        FileToolStripMenuItem.Text = "Dosya"
        ExitToolStripMenuItem.Text = "Çıkış"

        ToolsToolStripMenuItem.Text = "Araçlar"

        HelpToolStripMenuItem.Text = "Yardım"
        AboutToolStripMenuItem.Text = "Hakkında"
        PaswordProtectionTlStrpMnItm.Text = "Parola Koruma"
        UploadLogoToolStripMenuItem.Text = "Logo Yükleme"
        LanguageMangmentToolStripMenuItem.Text = "Dil Yükleme"

        LanguageToolStripMenuItem.Text = "Dil"

        Btn_RdFrmDev.Text = "Parametreleri Cihazdan Oku"
        Btn_RdFrmFile.Text = "Parametreleri Dosyadan Oku"
        Btn_WrToDev.Text = "Parametreleri Cihaza Yaz"
        Btn_WrToFile.Text = "Parametreleri Dosyaya Yaz"

    End Sub

#End Region

#Region "Initialization of forms and controls"

    ''' <summary>
    ''' Order matters: LoadDeviceFilesForForms fills DT_Tables, DT_GroupBoxes and
    ''' DT_ParameterControls, which AddTabControls reads without any Nothing check, and
    ''' LoadTreeviews reads the TableEditor table of DT_Config.
    ''' </summary>
    Private Sub InitFormControls()

        LoadDeviceFilesForForms()

        AddTabControls()

        LoadTreeviews()

    End Sub

    ''' <summary>
    ''' Any softwareLanguageStr value other than "ENGLISH" selects the Turkish file. The path is
    ''' built from the directory of the running assembly, so the DeviceFiles folder must sit beside
    ''' the executable.
    ''' </summary>
    Private Sub LoadDeviceFilesForForms()
        Dim filepath As String = ""
        Try
            If MainControlModule.softwareLanguageStr <> "ENGLISH" Then
                filepath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DeviceFiles\DFC124_tr.xml"
            Else
                filepath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DeviceFiles\DFC124_en.xml"
            End If
            ' The three table references are taken by name from the XML, so the file must define
            ' TableEditor, TableGroupBoxEditor and ParameterControlObjects; a missing name leaves
            ' that field Nothing.
            DT_Config.ReadXml(filepath)
            DT_Tables = DT_Config.Tables("TableEditor")
            DT_GroupBoxes = DT_Config.Tables("TableGroupBoxEditor")
            DT_ParameterControls = DT_Config.Tables("ParameterControlObjects")
        Catch ex As Exception
            ' On any failure the message shows the localLanguage text and the attempted path, and
            ' the DT_ fields keep whatever they held before the call.
            MsgBox(MainControlModule.localLanguage & ControlChars.CrLf & filepath)

        End Try
    End Sub

    Private Sub LoadTreeviews()
        ' Does nothing if the XML did not provide a TableEditor table.
        If DT_Config.Tables("TableEditor") IsNot Nothing Then TreeviewLoadDataFromTable(DT_Config.Tables("TableEditor"))
    End Sub

    ''' <summary>
    ''' Each row becomes one root node: column 1 is its text, column 2 the child count and column 3
    ''' the comma-separated child captions. For example, a row with count 2 and "General,Alarms"
    ''' yields two children. A count larger than the number of captions throws
    ''' IndexOutOfRangeException, and extra captions beyond the count are ignored.
    ''' </summary>
    Private Sub TreeviewLoadDataFromTable(dt As DataTable)
        Dim nTreeNode As TreeNode
        Dim dRow As DataRow
        Dim Str() As String
        Dim i As Integer
        Dim tmpTreeNode As TreeNode

        ' Clearing first keeps repeated calls from duplicating root nodes.
        TrVw_Configuration.Nodes.Clear()

        If dt IsNot Nothing Then
            For Each dRow In dt.Rows
                nTreeNode = New TreeNode
                Str = dRow.Item(3).ToString().Split(",")
                nTreeNode.Text = dRow.Item(1)

                ' The count column is converted by late binding; a count of 0 gives a root with no
                ' children.
                For i = 0 To dRow.Item(2) - 1
                    tmpTreeNode = New TreeNode
                    tmpTreeNode.Text = Str(i)
                    nTreeNode.Nodes.Add(tmpTreeNode)
                Next
                TrVw_Configuration.Nodes.Add(nTreeNode)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Each TableEditor row describes one tab control: column 0 is its name, which group box rows
    ''' refer to, column 2 its page count and column 3 the comma-separated page captions. The panel
    ''' and ParameterControlsList are emptied first, so a call rebuilds the whole editor.
    ''' </summary>
    Private Sub AddTabControls()

        Pnl_Main.Controls.Clear()
        ParameterControlsList.Clear()

        Dim StrArr() As String
        Dim TempTRow As DataRow = DT_Tables.NewRow
        Dim i, j As Integer
        Dim newTabCntrl As TabControl

        For i = 0 To DT_Tables.Rows.Count - 1
            newTabCntrl = New TabControl
            TempTRow = DT_Tables.Rows(i)
            newTabCntrl.Name = TempTRow.Item(0)

            newTabCntrl.Dock = DockStyle.Fill
            newTabCntrl.Visible = False

            StrArr = TempTRow.Item(3).ToString().Split(",")

            Dim tabPagSide As TabPage
            ' A page count greater than the number of captions in column 3 throws
            ' IndexOutOfRangeException.
            For j = 0 To TempTRow.Item(2) - 1   'TempTRow.Item(2) - Number Of Tab Pages
                tabPagSide = New TabPage
                tabPagSide.BackColor = Color.White
                tabPagSide.AutoScroll = True
                tabPagSide.Text = StrArr(j)
                newTabCntrl.TabPages.Add(tabPagSide)
            Next

            ' A row with zero pages produces no tab control at all, so its group boxes are never
            ' built.
            If TempTRow.Item(2) > 0 Then
                AddExistingGroupBoxesToTabControl(newTabCntrl)
                Pnl_Main.Controls.Add(newTabCntrl)
            End If
        Next

        ' Only the first tab control added is made visible; the rest stay hidden after this call.
        For Each tb As TabControl In Pnl_Main.Controls
            tb.Visible = True
            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Each TableGroupBoxEditor row with column 1 equal to the tab control's name becomes a group
    ''' box: column 0 is its name, 2 the page index, 3 and 4 left and top, 5 and 6 width and height,
    ''' 7 the caption. A page index at or above the page count throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub AddExistingGroupBoxesToTabControl(tbPage As TabControl)
        Dim dRowGrp As DataRow
        Dim tmpGrpBx As GroupBox

        For Each dRowGrp In DT_GroupBoxes.Rows
            If dRowGrp(1) = tbPage.Name.ToString() Then
                tmpGrpBx = New GroupBox
                tmpGrpBx.Name = dRowGrp(0)
                tmpGrpBx.Text = dRowGrp(7)
                tmpGrpBx.Width = dRowGrp(5)
                tmpGrpBx.Height = dRowGrp(6)
                tmpGrpBx.Left = dRowGrp(3)
                tmpGrpBx.Top = dRowGrp(4)
                tmpGrpBx.BackColor = Color.White
                tmpGrpBx.Visible = True
                ' The group box name is set above because the parameter rows are matched on it;
                ' its controls are added before the box is placed on the page.
                AddExistingParameterControlsToTabControl(tmpGrpBx)
                tbPage.TabPages(CInt(dRowGrp(2))).Controls.Add(tmpGrpBx)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every ParameterControlObjects row whose column 13 equals the group box name is built by the
    ''' factory chosen from the type string in column 6. Rows are processed in table order, so
    ''' ParameterControlsList follows tab rows, then group box rows, then parameter rows.
    ''' </summary>
    Private Sub AddExistingParameterControlsToTabControl(grpBx As GroupBox)

        Dim dRowPCntrl As DataRow
        For Each dRowPCntrl In DT_ParameterControls.Rows
            If dRowPCntrl(13) = grpBx.Name.ToString() Then
                ' The type string must match a case exactly; matching is a string comparison on
                ' the cell value.
                Select Case dRowPCntrl(6)

                    Case "ComboControl"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime(dRowPCntrl))
                    Case "BankConfiguration_124"
                        AddParameterControlToSelectedTab(grpBx, Create_BankConfiguraton124_FirstTime(dRowPCntrl))
                    Case "ComboBox"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboBoxControl_FirstTime(dRowPCntrl))
                    Case "NumericUpDown"
                        AddParameterControlToSelectedTab(grpBx, Create_NumericControl_FirstTime(dRowPCntrl))

                    Case "CheckBox"
                        AddParameterControlToSelectedTab(grpBx, Create_CheckBoxControl_FirstTime(dRowPCntrl))

                    Case "MaskedControl"
                        AddParameterControlToSelectedTab(grpBx, Create_MaskedControl_FirstTime(dRowPCntrl))

                    Case "IPSelectControl"
                        AddParameterControlToSelectedTab(grpBx, Create_IPSelectControl_FirstTime(dRowPCntrl))

                    Case "UserScreenSelection"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl_FirstTime(dRowPCntrl))

                    Case "InputController"
                        AddParameterControlToSelectedTab(grpBx, Create_ICSelectControl_FirstTime(dRowPCntrl))


                    Case "Label"
                        AddParameterControlToSelectedTab(grpBx, Create_Label(dRowPCntrl))

                    Case "Button"
                        AddParameterControlToSelectedTab(grpBx, Create_Button(dRowPCntrl))

                    Case "ComboControlTemp"
                        AddParameterControlToSelectedTab(grpBx, Create_ComboControl_FirstTime_Temp(dRowPCntrl))

                    Case "UserScreenSelection124"
                        AddParameterControlToSelectedTab(grpBx, Create_USSSelectControl124_FirstTime(dRowPCntrl))
                    Case "DataGridView"
                        AddParameterControlToSelectedTab(grpBx, Create_DGVControl_FirstTime(dRowPCntrl))
                    Case "CosPhi_124"
                        AddParameterControlToSelectedTab(grpBx, Create_CosPhi_124_FirstTime(dRowPCntrl))
                    Case "DK_AdjustRTC"
                        AddParameterControlToSelectedTab(grpBx, Create_DK_AdjustRTC_FirstTime(dRowPCntrl))

                    ' An unknown class name is skipped, and later rows for this group box
                    ' are still created.
                    Case Else
                        Continue For
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each built control goes into the group box for display and into ParameterControlsList so the
    ''' whole set can be reached without walking the control tree.
    ''' </summary>
    Private Sub AddParameterControlToSelectedTab(grpBx As GroupBox, cntrl As Control)
        grpBx.Controls.Add(cntrl)
        ParameterControlsList.Add(cntrl)
    End Sub

#Region "Types of parameter controls"

    ''' <summary>
    ''' Column 7 is the name, 14 and 15 the position, 5 the input number and 18 a comma-separated
    ''' list of input function names.
    ''' </summary>
    Private Function Create_ICSelectControl_FirstTime(tmpRow As DataRow) As Control
        Dim newDK_InputController411 = New DK_MultiControls.DK_InputController411
        Dim strArr() As String = tmpRow.Item(18).ToString().Split(",")

        With newDK_InputController411
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)

            .SetInputNo = tmpRow(5)
            .InputFunctions = strArr
            .BackColor = Color.White

        End With

        Return newDK_InputController411
    End Function

    ''' <summary>
    ''' Uses the same column layout as the input controller, with column 18 read as screen
    ''' variables.
    ''' </summary>
    Private Function Create_USSSelectControl_FirstTime(tmpRow As DataRow) As Control
        Dim newDK_ScreenSelection = New DK_MultiControls.DK_ScreenSelection
        Dim strArr() As String = tmpRow.Item(18).ToString().Split(",")
        With newDK_ScreenSelection
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .ScreenVariables = strArr
            .BackColor = Color.White

            ' The array's upper bound is 5, so six masks are passed to SetStringsMask; these
            ' values are fixed here and not read from the row.
            Dim masks(5) As UInt32
            masks(0) = 3892314111UI
            masks(1) = 4294967229UI
            masks(2) = 4294967295UI
            masks(3) = 0UI
            masks(4) = 384UI
            masks(5) = 64UI

            .SetStringsMask = masks

        End With
        Return newDK_ScreenSelection
    End Function


    ''' <summary>
    ''' Same columns as the non-124 screen selection, but no string masks are set.
    ''' </summary>
    Private Function Create_USSSelectControl124_FirstTime(tmpRow As DataRow) As Control
        Dim newDK_ScreenSelection = New DK_MultiControls.DK_ScreenSelection_124
        Dim strArr() As String = tmpRow.Item(18).ToString().Split(",")
        With newDK_ScreenSelection
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .ScreenVariables = strArr
            .BackColor = Color.White
        End With
        Return newDK_ScreenSelection
    End Function

    ''' <summary>
    ''' Column 4 is the caption and column 16 the width; the height keeps its default. Click
    ''' handlers are attached only for the five names checked below, and any other button gets no
    ''' handler from this method.
    ''' </summary>
    Private Function Create_Button(tmpRow As DataRow) As Control

        Dim newBtn = New Button
        With newBtn
            .Name = tmpRow.Item(7)
            .Text = tmpRow.Item(4)
            .BackColor = Color.White
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .Width = tmpRow.Item(16)

            If tmpRow.Item(7) = "Btn_Cntrl_ReadEvents" Then
                AddHandler .Click, AddressOf Btn_Cntrl_ReadEvents_Click
            ElseIf tmpRow.Item(7) = "Btn_Cntrl_TempSenderParametersEnableTempSensor" Then
                AddHandler .Click, AddressOf Btn_Cntrl_TempSenderParametersEnableTempSensor_Click
            ElseIf tmpRow.Item(7) = "Btn_Cntrl_TestScreenAllOpen" Then
                AddHandler .Click, AddressOf Btn_Cntrl_TestScreenAllOpen_Click
            ElseIf tmpRow.Item(7) = "Btn_Cntrl_TestScreenAllClose" Then
                AddHandler .Click, AddressOf Btn_Cntrl_TestScreenAllClose_Click
            ElseIf tmpRow.Item(7) = "Btn_Cntrl_TestScreenSendComm" Then
                AddHandler .Click, AddressOf Btn_Cntrl_TestScreenSendComm_Click
            End If

            .Update()
        End With
        Return newBtn
    End Function

    ''' <summary>
    ''' Only name, text and position come from the row, so the label keeps its default size.
    ''' </summary>
    Private Function Create_Label(tmpRow As DataRow) As Control

        Dim newLbl = New Label
        With newLbl
            .Name = tmpRow.Item(7)
            .Text = tmpRow.Item(4)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .Update()
        End With
        Return newLbl
    End Function

    ''' <summary>
    ''' Same columns as Create_ComboControl_FirstTime: 4 name shown, 5 unit, 3 signedness, 8 to 10
    ''' low, high and default, 11 divide ratio, 12 increment. Here the signed low limit is computed
    ''' on the raw cell value by late binding rather than through CUInt, and the increment is
    ''' assigned without CInt.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime_Temp(tmpRow As DataRow) As Control
        Dim newDK_ComboControl = New DK_MultiControls.DK_ComboControl

        With newDK_ComboControl
            .Name = tmpRow.Item(7)
            .ParameterUnit = tmpRow.Item(5)
            ' A stored unit of "Cent" is shown as "°C"; other units pass through unchanged.
            If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
            .ParameterName = tmpRow.Item(4)
            ' Only the exact text "UNSIGNED" keeps column 8 as is; any other value takes the
            ' signed branch, where 65535 is subtracted, so a stored 65525 gives a low limit of
            ' -10.
            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = tmpRow.Item(8)
            Else
                .LowLimit = tmpRow.Item(8) - 65535
            End If
            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)
            .DivideRatio = CDbl(tmpRow.Item(11))
            .IncrementValue = tmpRow.Item(12)
            .BackColor = Color.White
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            ' UpdateAll is called last so the control refreshes with every property already
            ' assigned.
            .UpdateAll()
        End With

        Return newDK_ComboControl
    End Function

    ''' <summary>
    ''' Uses the combo control's columns for name, limits, default, increment and position, but sets
    ''' no unit, divide ratio or back color and does no signed conversion of the low limit.
    ''' </summary>
    Private Function Create_CosPhi_124_FirstTime(tmpRow As DataRow) As Control
        Dim newDK_CosPhi_124 = New DK_MultiControls.DK_CosPhi_124

        With newDK_CosPhi_124
            .Name = tmpRow.Item(7)
            .ParameterName = tmpRow.Item(4)
            .LowLimit = tmpRow.Item(8)
            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)

            .IncrementValue = tmpRow.Item(12)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .UpdateAll()
        End With

        Return newDK_CosPhi_124
    End Function

    ''' <summary>
    ''' Column 16 and 17 give width and height; no columns or data are added to the grid here.
    ''' </summary>
    Private Function Create_DGVControl_FirstTime(tmpRow As DataRow) As Control
        Dim newDGV = New DataGridView
        With newDGV
            .Name = tmpRow.Item(7)
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .Width = tmpRow.Item(16)
            .Height = tmpRow.Item(17)
        End With
        Return newDGV
    End Function

    ''' <summary>
    ''' Column 7 is the control name, 4 the displayed parameter name, 5 the unit, 3 the signedness,
    ''' 8, 9 and 10 the low, high and default values, 11 the divide ratio, 12 the increment and 14
    ''' and 15 the position.
    ''' </summary>
    Private Function Create_ComboControl_FirstTime(tmpRow As DataRow) As Control
        Dim newDK_ComboControl = New DK_MultiControls.DK_ComboControl

        With newDK_ComboControl
            .Name = tmpRow.Item(7)
            .ParameterUnit = tmpRow.Item(5)
            If .ParameterUnit = "Cent" Then .ParameterUnit = "°C"
            .ParameterName = tmpRow.Item(4)
            If tmpRow.Item(3) = "UNSIGNED" Then
                .LowLimit = tmpRow.Item(8)
            Else
                ' The cell is first converted with CUInt, so a stored 65525 becomes 65525 minus
                ' 65535, which is -10; a negative or non-numeric cell value makes CUInt throw.
                .LowLimit = CUInt(tmpRow.Item(8)) - 65535
            End If
            .HighLimit = tmpRow.Item(9)
            .DefaultValue = tmpRow.Item(10)
            .DivideRatio = CDbl(tmpRow.Item(11))
            ' The increment is converted explicitly with CInt, so a fractional cell value is
            ' rounded before assignment.
            .IncrementValue = CInt(tmpRow.Item(12))
            .BackColor = Color.White
            .Left = tmpRow.Item(14)
            .Top = tmpRow.Item(15)
            .UpdateAll()
        End With

        Return newDK_ComboControl
    End Function

#End Region

#End Region

End Class
End Namespace
