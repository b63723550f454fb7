Imports System.Reflection
Imports System.Runtime.CompilerServices

Namespace D9001D
''' <summary>
''' The device windows below declare their controls (Friend WithEvents) but no file holds the
''' designer code that creates and places them. BuildDeclaredControls gives them their plainest
''' working view: every declared control is created under its own name, menu items go into the
''' window's menu strip, other strip items into its tool or status strip, tab pages into the tab
''' control whose name they carry on, controls into the tab page or group box whose whole name part
''' theirs begins with, and all other controls flow in panels side by side in one scrolling panel.
''' As designer code, the compiler's constructor of each window calls its InitializeComponent.
''' </summary>
Public Module PlainLayout

    ' X11 places no window further than 32767 pixels into its parent: a flow panel is filled up to
    ' a third of that, the controls after it go into the next one, to its right.
    Private Const PageHeight As Integer = 10000
    Private Const PageWidth As Integer = 1000
    ' The charts' one series, in one area, under the title their drawing code names ("Ttl_" and the series), at the size MainFrm_Basic_Template's designer gives them.
    Private ReadOnly ChartSeries As New Dictionary(Of String, String) From {{"THDChart", "Harmonic"}, {"ScopeChart", "Scope"}}

    Public Sub BuildDeclaredControls(ByVal frm As Form)
        Dim created As New List(Of Object)
        For Each fld As FieldInfo In frm.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            Dim withEventsName As AccessedThroughPropertyAttribute = fld.GetCustomAttribute(Of AccessedThroughPropertyAttribute)()
            If withEventsName Is Nothing OrElse fld.FieldType.IsAbstract OrElse fld.FieldType.GetConstructor(Type.EmptyTypes) Is Nothing Then Continue For
            ' Windows of their own and drop-down menus are not placed on a window.
            If GetType(Form).IsAssignableFrom(fld.FieldType) OrElse GetType(ToolStripDropDown).IsAssignableFrom(fld.FieldType) Then Continue For
            Dim item As Object = Activator.CreateInstance(fld.FieldType)
            If TypeOf item Is Control Then CType(item, Control).Name = withEventsName.PropertyName
            If TypeOf item Is ToolStripItem Then CType(item, ToolStripItem).Name = withEventsName.PropertyName
            If TypeOf item Is DataGridViewColumn Then CType(item, DataGridViewColumn).Name = withEventsName.PropertyName
            If ChartSeries.ContainsKey(withEventsName.PropertyName) Then
                Dim chrt As DataVisualization.Charting.Chart = CType(item, DataVisualization.Charting.Chart)
                chrt.ChartAreas.Add(New DataVisualization.Charting.ChartArea) : chrt.Series.Add(ChartSeries(chrt.Name))
                chrt.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Ttl_" & ChartSeries(chrt.Name)}) : chrt.Size = New Size(375, 275)
                ' The THD drawing code edits the 32 points (X 0 to 31) its series holds and adds none.
                If chrt.Name = "THDChart" Then Enumerable.Range(0, 32).ToList().ForEach(Sub(x) chrt.Series(0).Points.AddXY(x, 0))
            End If
            ' Setting the property, not the field, hooks up the window's Handles clauses.
            frm.GetType().GetProperty(withEventsName.PropertyName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).SetValue(frm, item, Nothing)
            created.Add(item)
        Next

        Dim view As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        frm.SuspendLayout()
        frm.ClientSize = New Size(1024, 720)
        ' The windows' code sizes them to their minimum size (SetFrameSize).
        frm.MinimumSize = frm.Size
        frm.Controls.Add(view)
        Dim strips = created.OfType(Of ToolStrip)().ToList()
        Dim tabControls = created.OfType(Of TabControl)().ToList()
        Dim grids = created.OfType(Of DataGridView)().ToList()
        Dim boxes As New Dictionary(Of Control, List(Of Control))
        For Each box As Control In created.OfType(Of Control)().Where(Function(c) TypeOf c Is TabPage OrElse TypeOf c Is GroupBox)
            boxes(box) = New List(Of Control)
        Next
        Dim rest As New List(Of Control)
        For Each item As Object In created
            If TypeOf item Is ToolStripItem Then
                Dim stripItem As ToolStripItem = CType(item, ToolStripItem)
                If stripItem.Text = "" Then stripItem.Text = stripItem.Name
                Dim target As ToolStrip = strips.FirstOrDefault(Function(s) (TypeOf s Is MenuStrip) = (TypeOf stripItem Is ToolStripMenuItem) AndAlso (TypeOf s Is StatusStrip) = (TypeOf stripItem Is ToolStripStatusLabel))
                If target Is Nothing Then target = strips.FirstOrDefault()
                If target IsNot Nothing Then target.Items.Add(stripItem)
            ElseIf TypeOf item Is DataGridViewColumn Then
                If grids.Count > 0 Then grids(0).Columns.Add(CType(item, DataGridViewColumn))
            ElseIf TypeOf item Is ToolStrip Then
                CType(item, ToolStrip).Dock = If(TypeOf item Is StatusStrip, DockStyle.Bottom, DockStyle.Top)
                frm.Controls.Add(CType(item, ToolStrip))
                If TypeOf item Is MenuStrip AndAlso frm.MainMenuStrip Is Nothing Then frm.MainMenuStrip = CType(item, MenuStrip)
            ElseIf TypeOf item Is TabPage Then
                Dim page As TabPage = CType(item, TabPage)
                If page.Text = "" Then page.Text = page.Name
                Dim owner As TabControl = tabControls.OrderByDescending(Function(t) SharedNameLength(t.Name, page.Name)).FirstOrDefault()
                If owner IsNot Nothing Then owner.TabPages.Add(page)
            ElseIf TypeOf item Is Control Then
                Dim ctl As Control = CType(item, Control)
                If (TypeOf ctl Is ButtonBase OrElse TypeOf ctl Is Label OrElse TypeOf ctl Is GroupBox) AndAlso ctl.Text = "" Then ctl.Text = ctl.Name
                ' With no designer ranges, number boxes and sliders take any register value.
                If TypeOf ctl Is NumericUpDown Then CType(ctl, NumericUpDown).Minimum = Integer.MinValue : CType(ctl, NumericUpDown).Maximum = Integer.MaxValue
                If TypeOf ctl Is TrackBar Then CType(ctl, TrackBar).TickStyle = TickStyle.None : CType(ctl, TrackBar).Minimum = Short.MinValue : CType(ctl, TrackBar).Maximum = UShort.MaxValue
                If TypeOf ctl Is TabControl Then ctl.Size = New Size(PageWidth - 20, 480)
                ' A box goes only into a box of a shorter name part; a tab control into none (its pages could hold it).
                Dim owner As Control = boxes.Keys.Where(Function(b) b IsNot ctl AndAlso Not TypeOf ctl Is TabControl AndAlso SharedNameLength(b.Name, ctl.Name) = PartLength(b.Name) AndAlso
                                                            (PartLength(b.Name) < PartLength(ctl.Name) OrElse Not boxes.ContainsKey(ctl))).OrderByDescending(Function(b) PartLength(b.Name)).FirstOrDefault()
                If owner Is Nothing Then rest.Add(ctl) Else boxes(owner).Add(ctl)
            End If
        Next
        ' The boxes are filled from the longest name part out, so that a group box is sized around the boxes it holds.
        For Each box As Control In boxes.Keys.Where(Function(b) boxes(b).Count > 0).OrderByDescending(Function(b) PartLength(b.Name))
            Dim inner As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
            inner.Controls.AddRange(boxes(box).ToArray())
            box.Controls.Add(inner)
            If TypeOf box Is GroupBox Then box.Size = New Size(PageWidth \ 2, FlowRuns(boxes(box), PageWidth \ 2 - 12).Last().Key + 25)
        Next
        ' The tree views and tab controls the windows switch their pages with come first, where the view opens.
        rest = rest.OrderBy(Function(c) Not (TypeOf c Is TreeView OrElse TypeOf c Is TabControl)).ToList()
        For Each run As KeyValuePair(Of Integer, List(Of Control)) In FlowRuns(rest, PageWidth)
            ' With room below for what the windows' code puts into their panels afterwards; on loading, each ends below its last control.
            Dim flow As New FlowLayoutPanel With {.Location = New Point(view.Controls.Count * PageWidth, 0), .Size = New Size(PageWidth, run.Key + PageHeight \ 4)}
            flow.Controls.AddRange(run.Value.ToArray())
            view.Controls.Add(flow)
            AddHandler frm.Load, Sub()
                                     flow.PerformLayout()
                                     flow.Height = flow.Controls.Cast(Of Control)().Select(Function(c) c.Bottom + c.Margin.Bottom).DefaultIfEmpty(0).Max()
                                 End Sub
        Next
        frm.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Splits controls, in their order, into the runs a flow panel of the width given lays out within
    ''' PageHeight (as FlowLayoutPanel does: left to right, a new row where one is full); each run
    ''' with the height it takes.
    ''' </summary>
    Private Function FlowRuns(ByVal ctls As List(Of Control), ByVal width As Integer) As List(Of KeyValuePair(Of Integer, List(Of Control)))
        Dim runs As New List(Of KeyValuePair(Of Integer, List(Of Control)))
        Dim run As New List(Of Control)
        Dim x, y, rowHeight As Integer
        For Each ctl As Control In ctls
            Dim w As Integer = ctl.Width + ctl.Margin.Horizontal
            Dim h As Integer = ctl.Height + ctl.Margin.Vertical
            If x > 0 AndAlso x + w > width Then x = 0 : y += rowHeight : rowHeight = 0
            If run.Count > 0 AndAlso y + h > PageHeight Then
                runs.Add(New KeyValuePair(Of Integer, List(Of Control))(y, run))
                run = New List(Of Control)
                x = 0 : y = 0 : rowHeight = 0
            End If
            run.Add(ctl)
            x += w
            rowHeight = Math.Max(rowHeight, h)
        Next
        If run.Count > 0 Then runs.Add(New KeyValuePair(Of Integer, List(Of Control))(y + rowHeight, run))
        Return runs
    End Function

    ''' <summary>All controls a parent holds, at any depth.</summary>
    Public Function NestedControls(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each ctl As Control In parent.Controls
            all.Add(ctl)
            all.AddRange(NestedControls(ctl))
        Next
        Return all
    End Function

    ''' <summary>
    ''' The D500 family's combo boxes that no code of their windows fills: as many items as the windows'
    ''' code indexes, numbered from 0 (the index the device stores); where ChangeComponentLanguage sets
    ''' Items(k), it puts its texts over these. Counts: the Items(k) of the language code, the
    ''' SelectedIndex values set (modem baud 5), the bit fields of ParseInputData for the digital
    ''' inputs (function 7 bits, latch 1, alarm 2, sampling 2, contact 1, switch 1, delay 2). A window
    ''' changes the counts its own code gives otherwise.
    ''' </summary>
    Public Function D500ComboCounts() As Dictionary(Of String, Integer)
        Return New Dictionary(Of String, Integer) From {
            {"CmbBx_Cnfg_GDefDsply", 5}, {"CmbBx_Cnfg_Gens_ConTyp", 8}, {"CmbBx_Cnfg_Mains_ConTyp", 8}, {"CmbBx_Cnfg_GnOvrCurAct", 2},
            {"CmbBx_Cnfg_GnUnBlAct", 4}, {"CmbBx_Cnfg_GnUnBlCurAct", 4}, {"CmbBx_Cnfg_HAir_J1939_AlrmL", 2}, {"CmbBx_Cnfg_LCol_J1939_AlrmL", 2},
            {"CmbBx_Cnfg_Lng", 2}, {"CmbBx_Cnfg_MdExrDay", 7}, {"CmbBx_Cnfg_MdExrPrd", 2}, {"CmbBx_Cnfg_MdExrWk", 4}, {"CmbBx_Cnfg_MdmSlct", 6},
            {"CmbBx_Cnfg_MdmBaud", 6}, {"CmbBx_Cnfg_Rs485_Baud", 1}, {"CmbBx_Cnfg_Srvc", 4}, {"CmbBx_FuelCntType", 2}, {"CmbBx_FuelVolumeUnit", 2},
            {"CmbBx_GensetCBAuxAlarmLevel", 2}, {"CmbBx_MainsCBAuxAlarmLevel", 2}, {"CmbBx_LosSgnl_AlrmLvl", 1}, {"CmbBx_PolNum_Rpm", 1},
            {"CmbBx_Cnfg_Fnc_DigIN", 128}, {"CmbBx_Cnfg_Ltch_DigIN", 2}, {"CmbBx_Cnfg_Alrm_DigIN", 4}, {"CmbBx_Cnfg_Smpl_DigIN", 4},
            {"CmbBx_Cnfg_Cntc_DigIN", 2}, {"CmbBx_Cnfg_Swtc_DigIN", 2}, {"CmbBx_Cnfg_IDly_DigIN", 4}}
    End Function

    ''' <summary>
    ''' Gives each combo box whose name begins with a key of counts that many items numbered from 0,
    ''' and of lists those texts. Unless a window names its own lists, the D500 family's output boxes
    ''' hold the four output lists in DataBndDigOUT's order (that code looks for them in the pages'
    ''' first containers, which this view does not have).
    ''' </summary>
    Public Sub AddNumberedItems(ByVal frm As Form, ByVal counts As Dictionary(Of String, Integer), Optional ByVal lists As Dictionary(Of String, String()) = Nothing)
        If lists Is Nothing Then lists = New Dictionary(Of String, String()) From {
            {"CmbBx_Cnfg_Fnc_DigOUT", ModBusRam.DigOUTDefStr.Concat(ModBusRam.DigOUTShtDwnDefStr).Concat(ModBusRam.DigOUTLdDmpDefStr).Concat(ModBusRam.DigOUTWarnDefStr).ToArray()}}
        For Each box As ComboBox In NestedControls(frm).OfType(Of ComboBox)()
            For Each count As KeyValuePair(Of String, Integer) In counts.Where(Function(c) box.Name.StartsWith(c.Key))
                For n As Integer = 0 To count.Value - 1
                    box.Items.Add(CStr(n))
                Next
            Next
            For Each list As KeyValuePair(Of String, String()) In lists.Where(Function(c) box.Name.StartsWith(c.Key))
                box.Items.AddRange(list.Value)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The number boxes of the D500 family hold tenths (their windows store them times 10, none in
    ''' hundredths). The limit boxes stored in tenths plus 1000 (GetPageGensConfig,
    ''' GetPageMainsConfig, GetPageEngineConfig) take -100.0 to 99.9 in steps of 0.1, so that the
    ''' ordering rules of their ValueChanged handlers never push a limit below what its register holds.
    ''' </summary>
    Public Sub SetTenths(ByVal frm As Form, Optional ByVal limitRanges As Boolean = True)
        Dim limits() As String = {"GnLVltShd", "GnLVltWrn", "GnHVltWrn", "GnHVltShd", "GnLFrqShd", "GnLFrqWrn", "GnHFrqWrn", "GnHFrqShd",
                                  "MnLVltLim", "MnHVltLim", "FrqLLim", "FrqHLim", "WrnLLim_Rpm", "ShtDwnLLim_Rpm", "WrnHLim_Rpm", "ShtDwnHLim_Rpm", "SpdAdj_J1939"}
        For Each box As NumericUpDown In NestedControls(frm).OfType(Of NumericUpDown)()
            box.DecimalPlaces = 1
            If limitRanges AndAlso limits.Contains(box.Name.Replace("NumUpDwn_Cnfg_", "")) Then
                box.Increment = 0.1D
                box.Minimum = -100D
                box.Maximum = 99.9D
            End If
        Next
    End Sub

    ''' <summary>
    ''' The tree nodes RefreshTrVwScd and RefreshTrVwCnfg index: scada roots, root k for page k of the
    ''' scada tab control, and configuration groups with the number of children their cases name,
    ''' child j for page j of the group's tab control (where a window names one).
    ''' </summary>
    Public Sub AddTreeNodes(ByVal scdTree As TreeView, ByVal scdPages As TabControl, ByVal scdCount As Integer, ByVal cnfgTree As TreeView, ByVal groups() As TabControl, ByVal childCounts() As Integer)
        For k As Integer = 0 To scdCount - 1
            scdTree.Nodes.Add("TrVwNd_Scd" & k, If(k < scdPages.TabPages.Count, scdPages.TabPages(k).Text, "TrVwNd_Scd" & k))
        Next
        For k As Integer = 0 To childCounts.Length - 1
            Dim GrpNd As TreeNode = cnfgTree.Nodes.Add("TrVwNd_Cnfg" & k, If(k < groups.Length, groups(k).Name, "TrVwNd_Cnfg" & k))
            For j As Integer = 0 To childCounts(k) - 1
                GrpNd.Nodes.Add("TrVwNd_Cnfg" & k & "_" & j, If(k < groups.Length AndAlso j < groups(k).TabPages.Count, groups(k).TabPages(j).Text, GrpNd.Name & "_" & j))
            Next
        Next
    End Sub

    ''' <summary>Puts the pages first into their tab control, in the order given.</summary>
    Public Sub PutPagesFirst(ByVal owner As TabControl, ByVal ParamArray pages() As TabPage)
        For k As Integer = 0 To pages.Length - 1
            If owner.TabPages.IndexOf(pages(k)) = k Then Continue For
            If pages(k).Parent IsNot Nothing Then CType(pages(k).Parent, TabControl).TabPages.Remove(pages(k))
            owner.TabPages.Insert(k, pages(k))
        Next
    End Sub

    ''' <summary>
    ''' The scada input and output labels (Lbl_Input_fnc_3, ...) sit in the panels their code searches,
    ''' a row a number.
    ''' </summary>
    Public Sub PlaceIOLabels(ByVal frm As Form)
        Dim Panels As New Dictionary(Of String, Control) From {{"Input", frm.Controls.Find("Panel_Input_1", True)(0)}, {"Output", frm.Controls.Find("Panel_Output_1", True)(0)}}
        For Each Lbl As Label In NestedControls(frm).OfType(Of Label)().ToList()
            Dim Parts() As String = Lbl.Name.Split("_"c)
            If Parts.Length = 4 AndAlso Panels.ContainsKey(Parts(1)) AndAlso (Parts(2) = "fnc" OrElse Parts(2) = "stt") Then
                Panels(Parts(1)).Controls.Add(Lbl)
                ' Placed once in the panel: the flow panel it came from placed it anew.
                Lbl.Location = New Point(If(Parts(2) = "fnc", 0, 110), CInt(Parts(3)) * 23)
            End If
        Next
        For Each Pnl As Control In Panels.Values
            Pnl.AutoSize = True
        Next
    End Sub

    ''' <summary>
    ''' The analog input labels (Lbl_AnIN_Fnc_IN3, Lbl_AnIN_Cap_Val, ...) sit in the table that is the
    ''' analog input page's first child, which CrtAnINLbl searches: the captions' row, then a row an
    ''' input, in columns of number, function, value and second value.
    ''' </summary>
    Public Sub PlaceAnINLabels(ByVal frm As Form)
        Dim Tbl As TableLayoutPanel = CType(frm.Controls.Find("TblLytPnl_AnIN_Tbl", True)(0), TableLayoutPanel)
        Tbl.ColumnCount = 4
        Tbl.AutoSize = True
        Dim Cell As Func(Of String(), Integer) = Function(p) If(p(2) = "Cap", 0, CInt(p(3).Substring(2))) * 4 + Array.IndexOf({"No", "Fnc", "Val", "Val2"}, p(If(p(2) = "Cap", 3, 2)))
        Tbl.Controls.AddRange(NestedControls(frm).OfType(Of Label)().Where(Function(l) l.Name.StartsWith("Lbl_AnIN_")).OrderBy(Function(l) Cell(l.Name.Split("_"c))).ToArray())
        frm.Controls.Find("TbPg_AnINScd", True)(0).Controls.Add(Tbl)
    End Sub

    ''' <summary>The weekly scheduler's lists hold the 24 hours of the day (the code indexes items 0 to 23).</summary>
    Public Sub AddHourItems(ByVal frm As Form)
        For Each Day As String In {"Mon", "Tue", "Wed", "Thu", "Fri", "Sat", "Sun"}
            Dim DayLBx As CheckedListBox = CType(frm.Controls.Find("ChckdLBx_Cnfg_WklySch_" & Day, True)(0), CheckedListBox)
            For Hr As Integer = 0 To 23
                DayLBx.Items.Add(String.Format("{0:00}:00", Hr))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Makes pages the scada tab control's pages, in their order, with a tree root each. The roots
    ''' come first: moving a page raises the tab control's event that selects root k for page k; pages
    ''' are taken out of the tab control only while it holds others, so that its selected page always
    ''' has a root.
    ''' </summary>
    Public Sub SetScadaPages(ByVal tree As TreeView, ByVal tab As TabControl, ByVal pages() As TabPage)
        For k As Integer = 0 To pages.Length - 1
            tree.Nodes.Add("TrVwNd_Scd" & k, pages(k).Text)
        Next
        For Each Pg As TabPage In pages.Where(Function(p) p.Parent IsNot tab)
            If TypeOf Pg.Parent Is TabControl Then CType(Pg.Parent, TabControl).TabPages.Remove(Pg)
            tab.TabPages.Add(Pg)
        Next
        For Each Pg As TabPage In tab.TabPages.Cast(Of TabPage)().Except(pages).ToList()
            tab.TabPages.Remove(Pg)
        Next
        For Each Pg As TabPage In pages
            tab.TabPages.Remove(Pg)
            tab.TabPages.Add(Pg)
        Next
    End Sub

    Private Function PartLength(ByVal name As String) As Integer
        Return name.Length - name.IndexOf("_"c) - 1
    End Function

    ''' <summary>
    ''' Length of the part two control names share after their type prefixes, e.g. TbCntrl_GensCnfg
    ''' and TbPg_GensCnfgVolt share "GensCnfg".
    ''' </summary>
    Private Function SharedNameLength(ByVal a As String, ByVal b As String) As Integer
        a = a.Substring(a.IndexOf("_"c) + 1)
        b = b.Substring(b.IndexOf("_"c) + 1)
        Dim n As Integer = 0
        While n < a.Length AndAlso n < b.Length AndAlso Char.ToUpperInvariant(a(n)) = Char.ToUpperInvariant(b(n))
            n += 1
        End While
        Return n
    End Function

End Module

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrmm
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' The combo boxes its code indexes and nothing fills, as MainFrm_D700MK2's same boxes.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_GnEarthCurAlmLvl", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurChn", 4) : Counts.Add("cmbBx_PeakLoppingPriority", 2)
        AddNumberedItems(Me, Counts)
        ' The scada pages are the pages of TbCntrl_AllViewScd in the order ChangeComponentLanguage names the scada tree's nodes
        ' (RefreshTrVwScd opens page k for node k), the general page with the LCD first.
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler ties them to
        ' the tree's children (RefreshTrVwCnfg opens page k for child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsCnfgCurr, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINStd2Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer, TbPg_SynchronizationOptions, TbPg_GainOptions, TbPg_AnalogOutputs, TbPg_SoftTransfer, TbPg_LoadSharing, TbPg_PeakLopping, TbPg_PowerExport, TbPg_G59Protections, TbPg_UpDownPlsOutput)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, TbCntrl_AllViewScd.TabPages.Count, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg,
                     TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {8, 10, 6, 12, 8, 6, 4, 8, 10})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D100
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        PlaceIOLabels(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order of the tree nodes its language code names.
        SetScadaPages(TrVw_MainScd, TbCntrl_AllViewScd, {TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                                                         TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs})
        ' The main tab control holds the scada page and the configuration page, which SlctMainTab selects as 0 and 1.
        For Each Pg As TabPage In {TbPg_ScadaMain, TbPg_ConfigMain}.Where(Function(p) p.Parent IsNot TbCntrl1_Main)
            If TypeOf Pg.Parent Is TabControl Then CType(Pg.Parent, TabControl).TabPages.Remove(Pg)
            TbCntrl1_Main.TabPages.Add(Pg)
        Next
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler maps them to the tree's children (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm)
        ' The configuration groups RefreshTrVwCnfg indexes, with the number of children its cases name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 0, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {8, 10, 5, 12, 3, 1, 1, 7})
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D101
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' The main tab control holds the scada and the configuration page (SlctMainTab selects 0 and 1).
        RemoveHandler TbCntrl1_Main.SelectedIndexChanged, AddressOf TbCntrl1_Main_SelectedIndexChanged
        TbCntrl1_Main.TabPages.AddRange({TbPg_ScadaMain, TbPg_ConfigMain})
        AddHandler TbCntrl1_Main.SelectedIndexChanged, AddressOf TbCntrl1_Main_SelectedIndexChanged
        ' The scada pages in the order of TrVw_MainScd's nodes, the general page with the LCD first
        ' (its code reads the LCD while page 0 is shown).
        ' The layout may have put some of them there already, in another order; the page handler
        ' selects the tree node of each page, and the nodes come after the pages.
        RemoveHandler TbCntrl_AllViewScd.SelectedIndexChanged, AddressOf TbCntrl_AllViewScd_SelectedIndexChanged
        TbCntrl_AllViewScd.TabPages.Clear()
        TbCntrl_AllViewScd.TabPages.AddRange({TbPg_General, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd, TbPg_AlarmScd,
                                             TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgOutputs})
        ' The configuration groups in the order the tab controls' code selects their nodes, with as
        ' many children as that code names.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, TbCntrl_AllViewScd.TabPages.Count, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_EngineCnfg,
                     TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {7, 10, 10, 3, 1, 1, 7})
        AddHandler TbCntrl_AllViewScd.SelectedIndexChanged, AddressOf TbCntrl_AllViewScd_SelectedIndexChanged
        PlaceIOLabels(Me)
        AddHourItems(Me)
        ' The combo boxes no code of the window fills hold as many items as the index the device
        ' stores reaches (the bit fields ParseInputData splits for the inputs), numbered from 0; its
        ' output boxes are filled by its own code.
        AddNumberedItems(Me, D500ComboCounts(), New Dictionary(Of String, String()))
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D102
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        PlaceIOLabels(Me)
        PlaceAnINLabels(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order of the tree nodes its language code names.
        SetScadaPages(TrVw_MainScd, TbCntrl_AllViewScd, {TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                                                         TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs})
        ' The main tab control holds the scada page and the configuration page, which SlctMainTab selects as 0 and 1.
        For Each Pg As TabPage In {TbPg_ScadaMain, TbPg_ConfigMain}.Where(Function(p) p.Parent IsNot TbCntrl1_Main)
            If TypeOf Pg.Parent Is TabControl Then CType(Pg.Parent, TabControl).TabPages.Remove(Pg)
            TbCntrl1_Main.TabPages.Add(Pg)
        Next
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler maps them to the tree's children (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgWifi, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485, TbPg_ComCnfgEthr)
        ' The configuration groups RefreshTrVwCnfg indexes, with the number of children its cases name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 0, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {8, 10, 5, 12, 3, 1, 1, 7})
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D200
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order its language code names the scada tree's nodes (node k
        ' opens page k), the general page with the LCD first.
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control holds the scada and configuration pages (SlctMainTab selects 0 and 1);
        ' each configuration tab control holds its pages in the order of the tree's child nodes, as
        ' its SelectedIndexChanged handler pairs them (page k selects child k, which selects page k).
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad,
                      TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk,
                      TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm)
        ' The tree nodes RefreshTrVwScd and RefreshTrVwCnfg index: a scada root a page, and eight
        ' configuration groups with the number of children their cases name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, TbCntrl_AllViewScd.TabPages.Count, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg,
                     TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {8, 10, 5, 12, 3, 1, 1, 4})
        PlaceIOLabels(Me)
        PlaceAnINLabels(Me)
        AddHourItems(Me)
        ' Its modem selection holds two items (the Items(k) its language code sets).
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts("CmbBx_Cnfg_MdmSlct") = 2
        AddNumberedItems(Me, Counts)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D200MK2
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Its modem connection type, which GetPageCommConfig stores as its index, holds two items.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_MdmConnectionType", 2)
        AddNumberedItems(Me, Counts)
        SetTenths(Me, False)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order of the scada tree's nodes.
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order the language code names the tree's children (RefreshTrVwCnfg opens child k as page k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi, TbPg_ComCnfgEthr)
        ' The tree nodes ChangeComponentLanguage names: 13 scada roots and eight configuration groups
        ' with the number of children the language code names.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 1, 1, 7})
        PlaceIOLabels(Me)
        ' The user output buttons and their names are the direct children of the table their code searches.
        TblLayout_UserOutputs.ColumnCount = 2
        TblLayout_UserOutputs.AutoSize = True
        TblLayout_UserOutputs.Controls.AddRange({Btn_UserOutputs_1, lbl_UserOutputs_1, Btn_UserOutputs_2, lbl_UserOutputs_2,
                                                Btn_UserOutputs_3, lbl_UserOutputs_3, Btn_UserOutputs_4, lbl_UserOutputs_4})
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D300
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order its language code names the scada tree's nodes (node k
        ' opens page k), the general page with the LCD first
        ' (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler maps them to the tree's children (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 1, 1, 5})
        PlaceIOLabels(Me)
        PlaceAnINLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D300MK2
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Its modem connection type, which its communication page stores as its index, holds two items.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_MdmConnectionType", 2)
        AddNumberedItems(Me, Counts)
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order its language code names the scada tree's nodes (node k
        ' opens page k), the general page with the LCD first
        ' (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration pages stand in each tab control in the order its SelectedIndexChanged
        ' handler maps them to the tree's nodes (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi, TbPg_ComCnfgEthr)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 5, 3, 7})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D470
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' The monitoring pages are the pages of TbCntrl_AllViewScd, the general page with the LCD first
        ' (taken from the main tab control without its handler, which reads the page it shows).
        RemoveHandler TbCntrl1_Main.SelectedIndexChanged, AddressOf TbCntrl1_Main_SelectedIndexChanged
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_HarmScd,
                      TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        AddHandler TbCntrl1_Main.SelectedIndexChanged, AddressOf TbCntrl1_Main_SelectedIndexChanged
        ' The configuration pages in the order the tab handlers tie them to their tree nodes, the pages
        ' they do not name after them (the handlers are off meanwhile, as on loading).
        MBVariable.AllEvntEnb = False
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_ElcCnfgTHD)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgMotor, TbPg_EngineCnfgService, TbPg_EngineCnfgL0, TbPg_EngineCnfgL1, TbPg_EngineCnfgL2,
                      TbPg_EngineCnfgL3, TbPg_EngineCnfgTemp1, TbPg_EngineCnfgTemp2, TbPg_EngineCnfgTemp3)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi)
        ' The tree nodes the code indexes: 13 monitoring roots (ChangeComponentLanguage names them), root k
        ' for page k; 9 configuration groups with as many children as the language code and the tab
        ' handlers name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {}, {9, 10, 10, 12, 4, 5, 7, 7, 1})
        PlaceIOLabels(Me)
        ' The combo items the code indexes, numbered from 0; the input and output boxes hold the lists
        ' DataBndDigIN and DataBndDigOUT give them (that code looks for them in the pages' first
        ' containers, which this view does not have).
        Dim counts As New Dictionary(Of String, Integer) From {
            {"CmbBx_Cnfg_GDefDsply", 5}, {"CmbBx_Cnfg_Gens_ConTyp", 3}, {"CmbBx_Cnfg_Lng", 2}, {"CmbBx_Cnfg_MdExrDay", 7}, {"CmbBx_Cnfg_MdExrPrd", 2},
            {"CmbBx_Cnfg_MdExrWk", 4}, {"CmbBx_Cnfg_MdmSlct", 6}, {"CmbBx_Cnfg_MdmBaud", 6}, {"CmbBx_Cnfg_Rs485_Baud", 1}, {"CmbBx_FuelCntType", 2}, {"CmbBx_FuelVolumeUnit", 2}}
        Dim lists As New Dictionary(Of String, String()) From {
            {"CmbBx_Cnfg_Fnc_DigIN", ModBusRam.DigINDefStrDKM470}, {"CmbBx_Cnfg_Ltch_DigIN", ModBusRam.InCnfgStr_DKM470(1)}, {"CmbBx_Cnfg_Alrm_DigIN", ModBusRam.InCnfgStr_DKM470(2)},
            {"CmbBx_Cnfg_Smpl_DigIN", ModBusRam.InCnfgStr_DKM470(3)}, {"CmbBx_Cnfg_Cntc_DigIN", ModBusRam.InCnfgStr_DKM470(4)}, {"CmbBx_Cnfg_Swtc_DigIN", ModBusRam.InCnfgStr_DKM470(5)},
            {"CmbBx_Cnfg_IDly_DigIN", ModBusRam.InCnfgStr_DKM470(6)}, {"CmbBx_Cnfg_Fnc_DigOUT", ModBusRam.DigOUTDefStrDKM470}}
        AddNumberedItems(Me, counts, lists)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D500
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order ChangeComponentLanguage names the
        ' scada tree's nodes, the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration pages stand in each tab control in the order its SelectedIndexChanged
        ' handler maps them to the tree's nodes (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg, TbPg_Snd4Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer)
        ' The tree nodes ChangeComponentLanguage names: 13 scada roots and nine configuration groups
        ' with the number of children it names.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {9, 10, 5, 12, 4, 5, 4, 7, 1})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D500LiteMK2
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        AddNumberedItems(Me, Counts)
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order ChangeComponentLanguage names the
        ' scada tree's nodes, the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration pages stand in each tab control in the order its SelectedIndexChanged
        ' handler maps them to the tree's nodes (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi, TbPg_ComCnfgEthr)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 5, 3, 7})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D500MK2
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Its modem connection type, which GetPageCommConfig stores as its index, and the earth current
        ' and peak lopping boxes hold the items its code names.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_MdmConnectionType", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurAlmLvl", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurChn", 4) : Counts.Add("cmbBx_PeakLoppingPriority", 2)
        ' The SNMP boxes hold as many items as their fields in the SNMP block have values (security level and trap version two bits, the algorithms one).
        Counts.Add("CmbBx_Cnfg_Snmp_Security_Level", 4) : Counts.Add("CmbBx_Cnfg_Snmp_Auth_Algorithm", 2) : Counts.Add("CmbBx_Cnfg_Snmp_Privacy_Algorithm", 2) : Counts.Add("CmbBx_Cnfg_Snmp_Trap_Version", 4)
        AddNumberedItems(Me, Counts)
        SetTenths(Me, False)
        ' Each tab control holds its pages first, in the order its code names them: the scada pages in the order ChangeComponentLanguage
        ' names the scada tree's nodes, the main tab control's two pages that SlctMainTab selects by index, and the configuration pages
        ' in the order their tab control's SelectedIndexChanged handler maps them to the tree's nodes (page k is child k; any other order
        ' makes the tree and the tab control select each other without end).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd, TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsCnfgCurr, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan, TbPg_EngineCnfgLubricating)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINStd2Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi, TbPg_ComCnfgSnmp)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer, TbPg_SynchronizationOptions, TbPg_GainOptions, TbPg_AnalogOutputs, TbPg_SoftTransfer, TbPg_LoadSharing, TbPg_PeakLopping, TbPg_PowerExport, TbPg_G59Protections, TbPg_UpDownPlsOutput)
        PutPagesFirst(TbCntrl_DcGenParams, TbPg_DcGensCnfgOpt, TbPg_DcGensCnfgRectifier, TbPg_DcGensCnfgPID, TbPg_DcGensCnfgAlrm)
        ' The analog outputs group's page, page 0 of TbCntrl_AnOutputs that RefreshTrVwCnfg selects, holds the two outputs' boxes.
        TbCntrl_AnOutputs.TabPages.Add("TbPg_AnOutputs", "TbPg_AnOutputs")
        TbCntrl_AnOutputs.TabPages(0).Controls.Add(New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True})
        TbCntrl_AnOutputs.TabPages(0).Controls(0).Controls.AddRange({CmbBx_AnOutput1Source, NumUpDwn_AnOutput1_min, NumUpDwn_AnOutput1_max,
                                                                     CmbBx_AnOutput2Source, NumUpDwn_AnOutput2_min, NumUpDwn_AnOutput2_max})
        ' The tree nodes ChangeComponentLanguage names: 13 scada roots and eleven configuration groups
        ' with the number of children RefreshTrVwCnfg names.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_AnOutputs,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization, TbCntrl_DcGenParams}, {9, 10, 6, 13, 8, 1, 6, 4, 9, 10, 4})
        PlaceIOLabels(Me)
        ' The user output buttons and their names are the direct children of the table their code searches.
        TblLayout_UserOutputs.ColumnCount = 2
        TblLayout_UserOutputs.AutoSize = True
        For k As Integer = 1 To 16
            TblLayout_UserOutputs.Controls.Add(CType(Me.GetType().GetProperty("Btn_UserOutputs_" & k, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Me, Nothing), Control))
            TblLayout_UserOutputs.Controls.Add(CType(Me.GetType().GetProperty("lbl_UserOutputs_" & k, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Me, Nothing), Control))
        Next
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D501
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order ChangeComponentLanguage names the
        ' scada tree's nodes, the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration pages stand in each tab control in the order its SelectedIndexChanged
        ' handler maps them to the tree's nodes (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 5, 4, 6})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D510
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        AddNumberedItems(Me, D500ComboCounts())
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order ChangeComponentLanguage names the
        ' scada tree's nodes, the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order its tree group's nodes name them.
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg, TbPg_Snd4Cnfg, TbPg_Snd5Cnfg, TbPg_Snd6Cnfg, TbPg_Snd7Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINStd2Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {9, 10, 5, 12, 7, 6, 4, 7, 1})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D545
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Its earth current alarm level and channel hold the items its language code names.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_GnEarthCurAlmLvl", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurChn", 4)
        AddNumberedItems(Me, Counts)
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd in the order ChangeComponentLanguage names the scada tree's nodes
        ' (RefreshTrVwScd opens page k for node k), the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler ties them to
        ' the tree's children (RefreshTrVwCnfg opens page k for child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsCnfgCurr, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer, TbPg_SynchronizationOptions, TbPg_GainOptions, TbPg_AnalogOutputs, TbPg_SoftTransfer, TbPg_LoadSharing, TbPg_PeakLopping, TbPg_PowerExport, TbPg_G59Protections, TbPg_UpDownPlsOutput)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {8, 10, 6, 12, 8, 5, 4, 8, 10})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D700MK2
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Its earth current alarm level, modem connection type and peak lopping priority (bit 15) hold two items each, its earth current channel the four its language code names.
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_GnEarthCurAlmLvl", 2) : Counts.Add("CmbBx_Cnfg_MdmConnectionType", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurChn", 4) : Counts.Add("cmbBx_PeakLoppingPriority", 2)
        AddNumberedItems(Me, Counts)
        ' The scada pages are the pages of TbCntrl_AllViewScd in the order ChangeComponentLanguage names the scada tree's nodes
        ' (node k selects page k), the general page with the LCD first.
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration tab controls whose handlers select tree nodes by page hold their pages in the order the nodes name them.
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        ' Mains and engine pages in the order the language code names their nodes (RefreshTrVwCnfg opens page k for child k).
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsCnfgCurr, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg, TbPg_Snd4Cnfg, TbPg_Snd5Cnfg, TbPg_Snd6Cnfg, TbPg_Snd7Cnfg, TbPg_Snd8Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINStd2Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg, TbPg_DigOUTLedCnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer, TbPg_SynchronizationOptions, TbPg_GainOptions, TbPg_AnalogOutputs, TbPg_SoftTransfer, TbPg_LoadSharing, TbPg_PeakLopping, TbPg_PowerExport, TbPg_G59Protections, TbPg_UpDownPlsOutput)
        ' A scada root a page of TbCntrl_AllViewScd, and the nine configuration groups with the number of children RefreshTrVwCnfg's cases name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, TbCntrl_AllViewScd.TabPages.Count, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg,
                     TbCntrl_EngineCnfg, TbCntrl_SndCnfg, TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {8, 10, 6, 12, 8, 6, 4, 8, 10})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_D710
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        Counts.Add("CmbBx_Cnfg_GnEarthCurAlmLvl", 2) : Counts.Add("CmbBx_Cnfg_GnEarthCurChn", 4) : Counts.Add("cmbBx_PeakLoppingPriority", 2)
        AddNumberedItems(Me, Counts)
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd in the order ChangeComponentLanguage names the scada tree's nodes
        ' (RefreshTrVwScd opens page k for node k), the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' Each configuration tab control holds its pages in the order its SelectedIndexChanged handler ties them to
        ' the tree's children (RefreshTrVwCnfg opens page k for child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsCnfgCurr, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINStd2Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgDns, TbPg_ComCnfgGsm, TbPg_ComCnfgEthr, TbPg_ComCnfgRS485)
        PutPagesFirst(TbCntrl_Synchronization, TbPg_NoBrakeTransfer, TbPg_SynchronizationOptions, TbPg_GainOptions, TbPg_AnalogOutputs, TbPg_SoftTransfer, TbPg_LoadSharing, TbPg_PeakLopping, TbPg_PowerExport, TbPg_G59Protections, TbPg_UpDownPlsOutput)
        ' The nine configuration groups with the number of children ChangeComponentLanguage and RefreshTrVwCnfg name.
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg, TbCntrl_Synchronization}, {8, 10, 6, 12, 8, 6, 4, 7, 10})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainFrm_GB500
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        Dim Counts As Dictionary(Of String, Integer) = D500ComboCounts()
        AddNumberedItems(Me, Counts)
        SetTenths(Me)
        ' The scada pages are the pages of TbCntrl_AllViewScd, in the order ChangeComponentLanguage names the
        ' scada tree's nodes, the general page with the LCD first (its code reads the LCD while page 0 is shown).
        PutPagesFirst(TbCntrl_AllViewScd, TbPg_General, TbPg_MainsScd, TbPg_GenScd, TbPg_EngineScd, TbPg_DigINScd, TbPg_DigOUTScd, TbPg_AnINScd,
                      TbPg_HarmScd, TbPg_AlarmScd, TbPg_CntrsScd, TbPg_EvntLogScd, TbPg_UsrPgScd, TbPg_UsrPgOutputs)
        ' The main tab control's two pages, which SlctMainTab selects by index: 0 the display, 1 the configuration.
        PutPagesFirst(TbCntrl1_Main, TbPg_ScadaMain, TbPg_ConfigMain)
        ' The configuration pages stand in each tab control in the order its SelectedIndexChanged
        ' handler maps them to the tree's nodes (page k is child k).
        PutPagesFirst(TbCntrl_DevCnfg, TbPg_DevCnfgFnct, TbPg_DevCnfgScr, TbPg_DevCnfgOpt, TbPg_DevCnfgTmr, TbPg_DevCnfgExc, TbPg_DevCnfgSchdl, TbPg_DevCnfgRmtBattery, TbPg_DevCnfgTime, TbPg_DevCnfgDataLog)
        PutPagesFirst(TbCntrl_GensCnfg, TbPg_GensCnfgCnt, TbPg_GensCnfgOpt, TbPg_GensCnfgDsp, TbPg_GensCnfgTmr, TbPg_GensCnfgVolt, TbPg_GensCnfgFrq, TbPg_GensCnfgCur, TbPg_GensCnfgLoad, TbPg_GensCnfgMulLoad, TbPg_GensetCnfgCircuitBraker)
        PutPagesFirst(TbCntrl_MainsCnfg, TbPg_MainsCnfgCnt, TbPg_MainsCnfgTmr, TbPg_MainsCnfgVolt, TbPg_MainsCnfgFrq, TbPg_MainsContactorBlock)
        PutPagesFirst(TbCntrl_EngineCnfg, TbPg_EngineCnfgOpt, TbPg_EngineCnfgTmr, TbPg_EngineCnfgSpd, TbPg_EngineCnfgMpu, TbPg_EngineCnfgBat, TbPg_EngineCnfgChrg, TbPg_EngineCnfgCrnk, TbPg_EngineCnfgFuel, TbPg_EngineCnfgCool, TbPg_EngineCnfgFan, TbPg_EngineCnfgSrvc, TbPg_EngineCnfgCan)
        PutPagesFirst(TbCntrl_SndCnfg, TbPg_Snd1Cnfg, TbPg_Snd2Cnfg, TbPg_Snd3Cnfg)
        PutPagesFirst(TbCntrl_DigINCnfg, TbPg_DigINStd1Cnfg, TbPg_DigINExt1Cnfg, TbPg_DigINExt2Cnfg, TbPg_DigINExt3Cnfg, TbPg_DigINExt4Cnfg)
        PutPagesFirst(TbCntrl_DigOUTCnfg, TbPg_DigOUTStdCnfg, TbPg_DigOUTExt1Cnfg, TbPg_DigOUTExt2Cnfg)
        PutPagesFirst(TbCntrl_CommCnfg, TbPg_ComCnfgOpt1, TbPg_ComCnfgOpt2, TbPg_ComCnfgEmail, TbPg_ComCnfgGsm, TbPg_ComCnfgRS485, TbPg_ComCnfgWifi, TbPg_ComCnfgEthr)
        AddTreeNodes(TrVw_MainScd, TbCntrl_AllViewScd, 13, TrVw_MainConfig, {TbCntrl_DevCnfg, TbCntrl_GensCnfg, TbCntrl_MainsCnfg, TbCntrl_EngineCnfg, TbCntrl_SndCnfg,
                     TbCntrl_DigINCnfg, TbCntrl_DigOUTCnfg, TbCntrl_CommCnfg}, {9, 10, 5, 12, 3, 5, 3, 7})
        PlaceIOLabels(Me)
        AddHourItems(Me)
    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmGlobalMain_DPR400
    Private Sub InitializeComponent()
        BuildDeclaredControls(Me)
        ' Help > About, as its siblings hold it.
        HelpToolStripMenuItem.DropDownItems.Add(AboutToolStripMenuItem)
        ' The left tabs the window's code switches on: the monitoring page (0, polled) and the configuration page.
        Main_TabLeft.TabPages.Add("Scada")
        Main_TabLeft.TabPages.Add("Configuration")
        ' The monitoring pages, and the tree node of each that TrVw_Scada_AfterSelect selects them by.
        Tab_Scada.TabPages.AddRange({TabPg_Alarms, TabPg_Counters, TabPg_Eventlog, TabPg_Matrix})
        Dim ScdNd As TreeNode = TrVw_Scada.Nodes.Add("Scada")
        For Each Pg As TabPage In Tab_Scada.TabPages
            ScdNd.Nodes.Add(Pg.Text)
        Next
        ' Each number box shows the decimal places its code reads it with (the code that sets its Value divides
        ' by 10, 100 or 1000, a slider's value or the device's): hundredths, but for the boxes below by number,
        ' and whole numbers for the IEC 104 boxes.
        Dim Places As New Dictionary(Of Integer, Integer()) From {
            {0, {78, 80, 82, 123, 124, 125, 126, 127, 128, 130, 131, 132, 134, 135, 136, 137, 138, 140, 141, 149, 163, 168, 177, 182, 192, 193, 194, 199, 202,
                 204, 207, 208, 211, 214, 216, 219, 221, 224, 226, 228, 231, 233, 236, 238, 241, 243, 246, 248, 250, 252, 253, 254, 268, 270, 271, 275, 277, 280}},
            {1, {92, 97, 108, 146, 165, 179, 183, 185, 217, 222, 229, 234, 239, 244}},
            {3, {2, 11, 24, 33, 42, 51, 58, 67, 75, 88, 103, 114, 147, 166, 180}}}
        For Each Box As NumericUpDown In NestedControls(Me).OfType(Of NumericUpDown)().Where(Function(b) Not b.Name.StartsWith("NumUpDwn_IEC104"))
            Dim Num As Integer = If(Box.Name.StartsWith("NumericUpDown"), CInt(Box.Name.Substring(13)), 0)
            Box.DecimalPlaces = Places.Where(Function(p) p.Value.Contains(Num)).Select(Function(p) p.Key).DefaultIfEmpty(2).First()
        Next
    End Sub
End Class
End Namespace
