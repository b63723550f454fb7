' Runs the device and file actions that the form's event handlers queue, switches the main window
' between the SCADA view and the configuration pages, and provides clamping setters used to load
' values into controls. Handlers queue work by setting RequestType, RequestPending and
' MBVariable.FastRqstRspns. HandleRequest then runs the chosen action, clears both flags again
' and, in most cases, calls PollingTimer.Start. The password state in PassPrtctEnbl and
' CnfgModeEnable decides whether asking for the configuration tab shows the password dialog.
' MainTabIx keeps the last configuration page, so a later tab request can return to it.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System
Imports System.Threading
Imports System.Collections.Generic
Imports System.IO
Imports System.Data
Imports MyResources.Resources
Imports MyResources.Resources_EN
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Management


Imports System.Windows.Forms.DataVisualization.Charting

Imports DK_MultiControls


Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the ID/value pairs listed for one sender input type into row SndPgIxTmp of SndTable.
    ''' The type string is first matched against allSenderDict to get its key. That key then picks
    ''' the list in listOfSenderValuesDict, and each pair fills the next slot, with the ID in column
    ''' 0 and the value in column 1.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        ' Stays at minus one when the string is not found, and then the table row is left
        ' untouched.
        Dim keyIx As Integer = MBVariable.CNST_MinusOne

        Try
            ' Searching For Key Index Loop
            For Each keyValPair As KeyValuePair(Of Integer, String) In allSenderDict
                ' IF The Sender Input Type Found In The Dictionary, Then Set The Index
                If (keyValPair.Value = SndInpTypeStr) Then
                    ' The loop has no Exit For, so if two entries hold the same string, the one
                    ' enumerated last supplies the key.
                    keyIx = keyValPair.Key
                End If
            Next

            ' First = Found, SND Input Type Index Exist
            ' Second = Exist A Set of IDs & Values Int The Specific SND Input Type of SndPgIxTmp
            If (keyIx <> MBVariable.CNST_MinusOne) Then
                Dim DictListIx As Integer = 0
                ' Slots are filled from 0 in the dictionary's enumeration order. Slots past the
                ' number of pairs keep whatever they held before.
                For Each keyValPair As KeyValuePair(Of Integer, Integer) In listOfSenderValuesDict(keyIx)
                    ' CShort raises an overflow for keys or values outside the Short range. The
                    ' Catch below ends the copy there, so earlier slots stay written.
                    SndTable(SndPgIxTmp, DictListIx, 0) = CShort(keyValPair.Key)
                    SndTable(SndPgIxTmp, DictListIx, 1) = CShort(keyValPair.Value)
                    DictListIx += 1
                Next
            End If

        Catch ex As Exception
            ' Errors are shown only when debugShowError is set; otherwise they are ignored
            ' silently.
            If (debugShowError) Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        End Try
    End Sub


    ' ------------------ Draw THD Graph Here : Set Scale -------------------------------
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)

        ' Set The Scale 
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx

        If (ScaleIx <= 40) Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf (ScaleIx > 40) Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub

    ''' <summary>
    ''' Runs the one action named by RequestType, which a UI handler set together with
    ''' RequestPending = True. Each case clears MBVariable.FastRqstRspns and RequestPending after
    ''' its action returns. A RequestType matching no case does nothing and leaves RequestPending
    ''' set.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType

            ' Writes the harmonic channel chosen in CmbBx_HarmChnIx, then re-enables that combo
            ' box, which its handler disabled while the request was queued.
            Case CmmndTypEnm.HarmChn  ' 0
                '------------ Select The Harmonic Channel For Reading --------------
                MBVariable.FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                BtnHarmChn_Enbl(True)

            Case CmmndTypEnm.TbCnfg  ' 1
                ' ------------ Select the main tab  -------------------
                '     If Password Is Enable And CnfgMode Is Disable, Somebody Wants To Get Into Config Mode Or Administration Mode
                '       Check Password, To Decide About Getting Config Mode Or Administration Mode
                MBVariable.FastRqstRspns = False
                ' The password dialog appears only while protection is on and config mode is not
                ' yet granted. Once CheckPassWord sets CnfgModeEnable, later tab requests skip the
                ' prompt.
                If (PassPrtctEnbl And CnfgModeEnable = False) Then
                    ' Check Password, To Decide About Getting Config Mode Or Administration Mode
                    If (CheckPassWord()) Then
                        ' CheckPassWord already switched the tab itself; this call then moves to
                        ' the remembered configuration page in MainTabIx.
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(CnfgTabModeEnm.Scada)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                ' Unlike most cases, this one does not call PollingTimer.Start.
                RequestPending = False

            Case CmmndTypEnm.Rd_DevByUsr  ' 2
                ' ------------ Read From Device  -----------------------
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.RdFromFile  ' 3
                '------------ Read From File  -------------------------
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.Wr_DevByUsr ' 4
                ' ------------ Write the config to the device  ---------
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.WrToFile   ' 5
                '------------ Write Settings To File  -----------------
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            ' CounterResetIndex must be set by the caller before the request is queued; the same
            ' holds for case 18.
            Case CmmndTypEnm.CountersReset ' 6
                MBVariable.FastRqstRspns = False
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.EventRead ' 7
                ' -------------- Event Summery -------------
                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.EventWrToFile ' 8
                ' -------------- Event Save To File --------
                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.Cnfg_Mdl_StTimeAdj ' 9
                ' ------------ Set Device Time --------------
                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.OnCnfg    ' 10
                ' ------------ go device to Config Boot Mode After Password Entry --------------
                MBVariable.FastRqstRspns = False
                ' Like the tab case, this one leaves PollingTimer alone after the boot-mode call.
                SetDeviceBootMode()
                RequestPending = False

            Case CmmndTypEnm.OnCnCln_C2  ' 11
                '------------ Open Extra Form for commanding Modbus Connection --------------
                MBVariable.FastRqstRspns = False

                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()


            ' Sends the button code held in MBVariable.SimButton at the time the request is
            ' served, not at the time it was queued.
            Case CmmndTypEnm.SimBttn  ' 12
                MBVariable.FastRqstRspns = False
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.WrCountr ' 13
                MBVariable.FastRqstRspns = False
                ' The address and value come from CounterSetAddr and CounterSetVal, which must be
                ' filled before this request is raised.
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.LngFrmDevice ' 14
                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.WrLng2File   ' 15
                ' ----------- Write the Language Settings to file -------------
                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.UploadLanguage   ' 16
                ' ----------- Upload The Language -------------
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.UploadUserOutputs   ' 17
                ' ----------- Upload The User Outputs -------------
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

            Case CmmndTypEnm.CountersReset1 ' 18
                MBVariable.FastRqstRspns = False
                CountersReset1(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()


        End Select  ' Select Case RequestType

    End Sub


    ''' <summary>
    ''' Shows the password form modally and reads its match result after it closes. On a match it
    ''' enters config mode; otherwise it falls back to the SCADA view. CnfgModeEnable is updated
    ''' either way, and this is the flag HandleRequest tests before asking again.
    ''' </summary>
    Private Function CheckPassWord() As Boolean

        Dim PassOk As Boolean = False

        ' --------------- Popup Password Form Here ------------------
        ' Check Password_EvntHndFrm
        ' --- Pass Off  vs.  Pass On  Program ---
        ' If Res = True > Go to ConfiG Mode
        '   else Scada Tab

        passForm.ShowDialog()

        ' GetSetPassMatch is read only after ShowDialog returns, so it reflects the entry the user
        ' just made.
        If (passForm.GetSetPassMatch) Then
            SlctMainTab(TbCntrlMainModeEnm.Cnfg)
            CnfgModeEnable = True
            PassOk = True
        Else
            SlctMainTab(CnfgTabModeEnm.Scada)
            CnfgModeEnable = False
            PassOk = False
        End If

        Return PassOk

    End Function

    ''' <summary>
    ''' Shows exactly one main view. Each configuration case hides the SCADA tab control and all
    ''' seven configuration tab controls, then shows, selects and focuses one of them. It also
    ''' points TbCntrl1_Main at the configuration page, records the choice in MainTabIx and saves it
    ''' in My.Settings.MainTabPg.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' -----------------------------------------------------------
        ' Base On LastTab, Array Version !
        LcdRdDataEnb = False
        ' LCD data reading is switched off first. Only the SCADA case can switch it back on, so
        ' any other tab, or a value matching no case, leaves it off.
        Select Case (tab)

            ' This case does not change MainTabIx, so the last configuration page is still
            ' remembered for the next configuration request.
            Case CnfgTabModeEnm.Scada ' 0

                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select() ' Use Main ScadaTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Scd)
                My.Settings.MainTabPg = CnfgTabModeEnm.Scada
                ' LCD reading resumes only if the SCADA tab control is already on its main page
                ' when the view is shown.
                If (TbCntrl_AllViewScd.SelectedIndex = MainTabInScd.TabMain) Then
                    LcdRdDataEnb = True ' LCD Data Reading Enable

                End If

            ' The configuration cases below share one pattern and differ only in which tab control
            ' they show and which value they store.
            Case CnfgTabModeEnm.Cnfg ' 10
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.Cnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.Cnfg

            Case CnfgTabModeEnm.GensCnfg ' 20
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.GensCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.GensCnfg

            Case CnfgTabModeEnm.NetCnfg ' 30
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.NetCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.NetCnfg

            Case CnfgTabModeEnm.EngineCnfg ' 40
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.EngineCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.EngineCnfg
            Case CnfgTabModeEnm.SndCnfg ' 50
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.SndCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.SndCnfg

            Case CnfgTabModeEnm.DigINCnfg ' 60
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.DigINCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.DigINCnfg

            Case CnfgTabModeEnm.DigOUTCnfg ' 70
                ' ------------------------------
                ' ----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.DigOUTCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.DigOUTCnfg

            Case CnfgTabModeEnm.CommCnfg ' 80
                ' -----------------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' ------------------------------
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                ' Use Main ConfigTrView
                TbCntrl1_Main.SelectTab(TbCntrlMainModeEnm.Cnfg)
                MainTabIx = CnfgTabModeEnm.CommCnfg
                My.Settings.MainTabPg = CnfgTabModeEnm.CommCnfg

        End Select
        ' -------------------------------------------------------
        If (tab = CnfgTabModeEnm.Scada) Then
            Return
        End If

    End Sub

    ' --- Dock THe Every Configuration Tab Page In The Config TabControl ---
    Private Sub AllConfgTbPgFillDock()

        ' All seven configuration tab controls share one area, and fill docking lets whichever one
        ' SlctMainTab makes visible take the whole area.
        TbCntrl_DevCnfg.Dock = DockStyle.Fill
        TbCntrl_GensCnfg.Dock = DockStyle.Fill
        TbCntrl_EngineCnfg.Dock = DockStyle.Fill
        TbCntrl_SndCnfg.Dock = DockStyle.Fill
        TbCntrl_DigINCnfg.Dock = DockStyle.Fill
        TbCntrl_DigOUTCnfg.Dock = DockStyle.Fill
        TbCntrl_CommCnfg.Dock = DockStyle.Fill

    End Sub

    ' --- UnVisible THe Every Configuration Tab Page In The Config TabControl ---
    Private Sub AllConfgTbPgUnVisible()

        ' Called before any one configuration control is shown, so two of them never appear at
        ' once.
        TbCntrl_DevCnfg.Visible = False
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False

    End Sub


    ''' <summary>
    ''' Enables or disables all seven configuration tab controls together with one flag.
    ''' </summary>
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)

        TbCntrl_DevCnfg.Enabled = sts
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts

    End Sub

    ''' <summary>
    ''' Sends HarmChnIx to the device as a single register write at address 8194, then marks the
    ''' channel as sent.
    ''' </summary>
    Private Sub ChngHarmChn()

        ' ---------- Change Harmonic Channel For Reading ------------
        ' Send The Harmonic Channel Index
        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = 8194
        MBVariable.Glb_WriteSingleRegister()
        ' HarmChnChck is set without looking at the write's result; the combo box handler clears
        ' it when a new channel is chosen.
        HarmChnChck = True

    End Sub

    ''' <summary>
    ''' Enables or disables the harmonic channel selector, which stays locked while a channel change
    ''' is queued.
    ''' </summary>
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If (enbl) Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub


   Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
      ' With MBVariable.AllEvntEnb off, a change in the combo box neither updates HarmChnIx nor
      ' queues a request.
      If (MBVariable.AllEvntEnb) Then
        ' ----------------------------------------------
        ' Take Harmonic Channel Index From User
        HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
        ' The index is kept between 0 and 14. A combo box with nothing selected reports -1, which
        ' becomes channel 0.
        If (HarmChnIx > 14) Then
          HarmChnIx = 14
        ElseIf (HarmChnIx < 0) Then
          HarmChnIx = 0
        End If
        HarmChnChck = False
        ' ------- Loop Reading Harmonic Related Measurements ----


        RequestType = MainFrm_D470.CmmndTypEnm.HarmChn  ' 0
        ' Queues request 0 for HandleRequest. The combo box stays disabled until that request has
        ' written the channel.
        RequestPending = True
        MBVariable.FastRqstRspns = True
        ' Turn Off The Harmonic Buttons
        BtnHarmChn_Enbl(False)

      End If  ' If (AllEvntEnb = True) Then

   End Sub

    ''' <summary>
    ''' Raises the scope scale index by one per click while it is at or below CONSTAllChartScale80.
    ''' The new index is applied to the chart and saved in My.Settings.ScopeSclIx_UsrSet.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If (MBVariable.AllEvntEnb) Then

        End If  '   If (AllEvntEnb = True) Then
        If (ScopeChrtSclIx <= ChartScaleConst.CONSTAllChartScale80) Then ' 4
            ScopeChrtSclIx = ScopeChrtSclIx + 1       ' Increase Scale Index
            SetScale_Scope_Graph(ScopeChrtSclIx)      ' Set The Chart Scale
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub

    ''' <summary>
    ''' Lowers the scope scale index by one per click while it is at or above CONSTAllChartScale40,
    ''' and saves it the same way as the up button.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        If (MBVariable.AllEvntEnb) Then

        End If  '   If (AllEvntEnb = True) Then

        If (ScopeChrtSclIx >= ChartScaleConst.CONSTAllChartScale40) Then ' 2
            ScopeChrtSclIx = ScopeChrtSclIx - 1       ' Decrease Scale Index
            SetScale_Scope_Graph(ScopeChrtSclIx)      ' Set The Chart Scale
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    ''' <summary>
    ''' Makes the scope Y axis symmetric about zero, 1024 units per scale step. For example, index 3
    ''' gives an axis from -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ' Set The Scale
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The global loop flag is cleared before the form is disposed, so code that tests it sees
        ' the shutdown first.
        MBVariable.AllLoopEnable = False

        Me.Dispose()
        Application.Exit()
    End Sub


    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    Private Sub OpenConnectionFrame()

        ' Setting Visible shows the connection form without blocking, so this method returns at
        ' once.
        frmMainConnection.Visible = True

        ' SCADA starts here only when a connection exists and no scan is running.
        If ((MBVariable.ConnectStatus And ScanModeActive = False)) Then
            ScadaStart()
        End If

    End Sub

    ''' <summary>
    ''' Acts only when protection is not already marked disabled. A matching password turns
    ''' protection off, grants config mode, updates both menu checks and saves the choice. A
    ''' mismatch keeps protection on and config mode off.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DisableTlStrpMnItm.Click
        If (DisableTlStrpMnItm.Checked <> True) Then
            passForm.ShowDialog()

            If passForm.GetSetPassMatch = True Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Else
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only when protection is not already marked enabled. A matching password turns
    ''' protection on and drops config mode, so the next configuration request asks for the password
    ''' again. The choice is saved in My.Settings.UsrSt_PassEnb.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnableTlStrpMnItm.Click
        If (EnableTlStrpMnItm.Checked <> True) Then
            passForm.ShowDialog()

            If passForm.GetSetPassMatch = True Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Else
                PassPrtctEnbl = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the newly checked button acts. With PC time chosen, the pickers are disabled because
    ''' SetDeviceTime then reads the computer clock.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If ((RdBtn_Cnfg_MdPcTm.Checked)) Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing user time enables both pickers; SetDeviceTime then takes the date from one picker
    ''' and the time from the other.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If ((RdBtn_Cnfg_MdUsrTm.Checked)) Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True

        End If

    End Sub

    ' ------------------------------------------------
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, _
                          ByVal DigAftrPnt As Integer) As Decimal

        ' Rounds Val down to a whole multiple of FrmtVal, counting DigAftrPnt decimal places when
        ' FrmtVal is below 1. For example, Val 12.37, FrmtVal 0.05 and DigAftrPnt 2 give DntCr
        ' 100, nVal 1237, nFrmtVal 5, Rmdr 2, and a result of 12.35.
        Dim DntCr As Integer
        If (FrmtVal < 1) Then
            ' The ^ operator returns a Double, and that Double is stored in an Integer scale
            ' factor.
            DntCr = 10 ^ DigAftrPnt 'DigAftrPnt=2 -->  DntCr=100
        Else
            DntCr = 1
        End If
        Dim nVal As Integer   ' Rearrange Val -->> VoltRate_lsu
        Dim nFrmtVal As Integer   ' nFrmtVal = 100, If DigAftrPnt=2
        Dim Rmdr As Integer
        Dim RetVal As Decimal

        ' Both values are scaled to whole numbers. When FrmtVal is 1 or more, the factor is 1, so
        ' Val 17 and FrmtVal 5 give 15.
        nVal = Val * DntCr
        nFrmtVal = FrmtVal * DntCr
        ' If nFrmtVal comes out as 0, integer Mod raises a division-by-zero error, and nothing in
        ' this function catches it.
        Rmdr = nVal Mod nFrmtVal  ' Return The Remain Of Division

        RetVal = CDec((nVal - Rmdr) / DntCr)
        Return RetVal
    End Function

    ''' <summary>
    ''' Builds seven words in the order year minus 2000, month, day, day of week, hour, minute and
    ''' second. It takes them from the PC clock or the pickers, unlocks the device, and writes them
    ''' as one block starting at register 5120. A failed unlock or write shows "Write failed".
    ''' </summary>
    Private Sub SetDeviceTime()

        ' --------------------- Set Device Time From Time Picker --------------------
        Try
            ' Data Buffer For Writting TO Device
            Dim WrDtVPADBuff(6) As UShort

            If (RdBtn_Cnfg_MdPcTm.Checked = True) Then
                Dim TmNow As DateTime = Now
                WrDtVPADBuff(0) = CUShort(TmNow.Year - 2000)  '2007
                WrDtVPADBuff(1) = CUShort(TmNow.Month)       '8
                WrDtVPADBuff(2) = CUShort(TmNow.Day)         '14
                ' DayOfWeek converts with Sunday as 0 through Saturday as 6.
                WrDtVPADBuff(3) = CUShort(TmNow.DayOfWeek)   'Thu = 4
                WrDtVPADBuff(4) = CUShort(TmNow.Hour)        '16
                WrDtVPADBuff(5) = CUShort(TmNow.Minute)      ' 31
                WrDtVPADBuff(6) = CUShort(TmNow.Second)      ' 40
            Else
                ' The date fields come from the date picker and the time fields from the separate
                ' time picker.
                WrDtVPADBuff(0) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Year - 2000)  '2007
                WrDtVPADBuff(1) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Month)       '8
                WrDtVPADBuff(2) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Day)         '14
                WrDtVPADBuff(3) = CUShort(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek)   'Thu = 4
                WrDtVPADBuff(4) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Hour)        '16
                WrDtVPADBuff(5) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Minute)       ' 31
                WrDtVPADBuff(6) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Second)       ' 40
            End If

            ' Write To Device
            Dim RetErr As Byte = 0
            Dim i As Integer = 0
            '------- Asking The Password & Put For Lock The Device Register To User Prg --------
            RetErr = UnLockDevCnfgRdPassWord()
            ' The registers are written only when the unlock call returns 1. Any other code skips
            ' the write and falls through to the failure message.
            If (RetErr = 1) Then
                For i = 0 To 6
                    MBVariable.MBWrRegBuf(i) = WrDtVPADBuff(i)
                Next
                ' Seven words in one block match the seven buffer entries copied into
                ' MBVariable.MBWrRegBuf just above.
                MBVariable.MBDtAddrVar = 5120
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1  ' LockBlock
                RetErr = MBVariable.Glb_WriteMultiRegister()
            End If
            If RetErr <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        Catch ex As Exception
            ' Unlike the other helpers here, this error message appears whether or not
            ' debugShowError is set.
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Queues request 9 for HandleRequest, which runs SetDeviceTime with the radio buttons and
    ''' pickers as they stand at that moment.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If (MBVariable.AllEvntEnb) Then

            RequestType = MainFrm_D470.CmmndTypEnm.Cnfg_Mdl_StTimeAdj ' Set Device Time
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If  ' (AllEvntEnb)

    End Sub
    Private Function RdIpTxtBx(FncStr As String, ByRef IpBuf() As Byte) As String

        Dim RetStr As String
        Dim i As Integer
        Dim Val As Integer = 0
        '   Detect Wrong Numbers & Correct Them -------------
        Val = CInt(Mid(FncStr, 1, 3))
        ' Only the upper bound is capped; the value then passes through CByte.
        If (Val > UsrConst.IP_FldMxVl255) Then   ' 255
            Val = UsrConst.IP_FldMxVl255
        End If
        IpBuf(0) = CByte(Val)
        Val = CInt(Mid(FncStr, 5, 3))
        If (Val > UsrConst.IP_FldMxVl255) Then   ' 255
            Val = UsrConst.IP_FldMxVl255
        End If
        IpBuf(1) = CByte(Val)
        Val = CInt(Mid(FncStr, 9, 3))
        If (Val > UsrConst.IP_FldMxVl255) Then   ' 255
            Val = UsrConst.IP_FldMxVl255
        End If
        IpBuf(2) = CByte(Val)
        Val = CInt(Mid(FncStr, 13, 3))
        If (Val > UsrConst.IP_FldMxVl255) Then   ' 255
            Val = UsrConst.IP_FldMxVl255
        End If
        IpBuf(3) = CByte(Val)

        '  Make The String For Indicator
        RetStr = ""
        For i = 0 To 3
            ' The "000" format pads each byte to three digits, so byte 1 is written as "001".
            RetStr = RetStr + String.Format("{0:000}", IpBuf(i))
            If (i < 3) Then
                RetStr = RetStr + "."
            End If
        Next
        Return RetStr

    End Function
    ''' <summary>
    ''' Keeps the value inside the control's Minimum to Maximum range before assigning it, because
    ''' the NumericUpDown Value setter rejects out-of-range values. This overload takes a Byte.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same clamping as the Byte overload, for Integer values that may be negative or large.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same clamping for UShort values.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Same clamping for Decimal values, so fractional values are assigned unchanged when they are
    ''' in range.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Treats val as a whole number scaled to the control's decimal places. With 1 place, 235
    ''' becomes 23.5; with 2 places, it becomes 2.35. The result is then clamped to the control's
    ''' range.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim ValNum As Double
        Try
            Select Case (numUpDown.DecimalPlaces)
                Case 0
                    ValNum = CDbl(val)
                Case 1
                    ValNum = CDbl(val) / 10
                Case 2
                    ValNum = CDbl(val) / 100
                ' Controls with three or more decimal places are left unchanged.
                Case Else
                    Return
            End Select
            If (ValNum > numUpDown.Maximum) Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf (ValNum < numUpDown.Minimum) Then
                numUpDown.Value = numUpDown.Minimum

            Else
                numUpDown.Value = CDec(ValNum)
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Clamps the index to the last item. For an empty list the limit is -1, so any index clears
    ''' the selection.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)

        Try
            ' A UShort is never below zero, so in this overload only the upper clamp can apply.
            ' For example, index 9 on a five-item list selects item 4.
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf (Ix < 0) Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Integer overload: negative indexes select the first item and too-large indexes select the
    ''' last.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)

        Try
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf (Ix < 0) Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If (debugShowError) Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


End Class


End Namespace
