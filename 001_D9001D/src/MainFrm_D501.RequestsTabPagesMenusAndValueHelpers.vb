' Binds the user-page and unit-function combo boxes, runs queued requests, switches which
' configuration tab control is shown, and holds small value helpers. Event handlers only queue
' work by setting RequestType, RequestPending and FastRqstRspns. HandleRequest then runs the
' routine that matches RequestType, clears both flags and, for most requests, restarts
' PollingTimer. Tab switching and password prompts share MainTabIx, CnfgModeEnable and
' PassPrtctEnbl, and some choices are saved in My.Settings. Device writes pass their arguments
' through globals such as MBDtAddrVar, which must be set before the Glb_Write call.
Imports DK_MultiControls
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills all twelve parameter combo boxes with the same list, UsrPgPrmStr, and selects the
    ''' index stored for each in UsrPgPrmIxBuf(0..11). An index outside the list makes SelectedIndex
    ''' throw. The Catch then stops the binding part way, and the "If 0" guard is always false, so
    ''' no message appears.
    ''' </summary>
    Private Sub DataBindUsrPg()
        Try
            CmbBx_Scd_UsrPg_Prm1.Items.Clear()
            CmbBx_Scd_UsrPg_Prm1.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm1.SelectedIndex = UsrPgPrmIxBuf(0)

            CmbBx_Scd_UsrPg_Prm2.Items.Clear()
            CmbBx_Scd_UsrPg_Prm2.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm2.SelectedIndex = UsrPgPrmIxBuf(1)

            CmbBx_Scd_UsrPg_Prm3.Items.Clear()
            CmbBx_Scd_UsrPg_Prm3.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm3.SelectedIndex = UsrPgPrmIxBuf(2)

            CmbBx_Scd_UsrPg_Prm4.Items.Clear()
            CmbBx_Scd_UsrPg_Prm4.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm4.SelectedIndex = UsrPgPrmIxBuf(3)

            CmbBx_Scd_UsrPg_Prm5.Items.Clear()
            CmbBx_Scd_UsrPg_Prm5.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm5.SelectedIndex = UsrPgPrmIxBuf(4)

            CmbBx_Scd_UsrPg_Prm6.Items.Clear()
            CmbBx_Scd_UsrPg_Prm6.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm6.SelectedIndex = UsrPgPrmIxBuf(5)

            CmbBx_Scd_UsrPg_Prm7.Items.Clear()
            CmbBx_Scd_UsrPg_Prm7.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm7.SelectedIndex = UsrPgPrmIxBuf(6)

            CmbBx_Scd_UsrPg_Prm8.Items.Clear()
            CmbBx_Scd_UsrPg_Prm8.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm8.SelectedIndex = UsrPgPrmIxBuf(7)

            CmbBx_Scd_UsrPg_Prm9.Items.Clear()
            CmbBx_Scd_UsrPg_Prm9.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm9.SelectedIndex = UsrPgPrmIxBuf(8)

            CmbBx_Scd_UsrPg_Prm10.Items.Clear()
            CmbBx_Scd_UsrPg_Prm10.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm10.SelectedIndex = UsrPgPrmIxBuf(9)

            CmbBx_Scd_UsrPg_Prm11.Items.Clear()
            CmbBx_Scd_UsrPg_Prm11.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm11.SelectedIndex = UsrPgPrmIxBuf(10)

            CmbBx_Scd_UsrPg_Prm12.Items.Clear()
            CmbBx_Scd_UsrPg_Prm12.Items.AddRange(UsrPgPrmStr)
            CmbBx_Scd_UsrPg_Prm12.SelectedIndex = UsrPgPrmIxBuf(11)


            ' Runs after all the boxes are bound, so the shadow label for slot ii gets the same
            ' index as combo box ii+1. UsrPgPrmIxBuf must hold at least twelve entries.
            For ii = 0 To 11
                SetUsrPgSdwLblIx(ii, UsrPgPrmIxBuf(ii))
            Next ii
        Catch ex As Exception
            If 0 Then _
               MsgBox(" DataBindUsrPg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' DeviceType 1 loads UntFunct_D7 and 2 loads UntFunct_D5, selecting the first entry. Any other
    ''' DeviceType leaves the combo box as it was. An empty array makes SelectedIndex = 0 throw, and
    ''' the Catch swallows it silently.
    ''' </summary>
    Private Sub SetRelatedDataBind()
        Try
            Select Case DeviceType
                Case 1
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D7)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
                Case 2
                    CmbBx_Cnfg_UntFnctntly.Items.Clear()
                    CmbBx_Cnfg_UntFnctntly.Items.AddRange(UntFunct_D5)
                    CmbBx_Cnfg_UntFnctntly.SelectedIndex = 0
            End Select

        Catch ex As Exception
            If 0 Then _
             MsgBox("SetRelatedDataBind() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    ''' <summary>
    ''' Finds the key in allSenderDict whose name equals SndInpTypeStr. The loop does not stop at
    ''' the first match, so with duplicate names the last key enumerated wins. Each key/value pair
    ''' of that sender's value dictionary is then copied, in enumeration order, into row SndPgIxTmp
    ''' of SndTable. Slot 0 takes the key and slot 1 the value. Example: pairs {3:10, 7:20} give
    ''' SndTable(p,0,0)=3, (p,0,1)=10, (p,1,0)=7 and (p,1,1)=20. Entries past the pair count keep
    ''' their old contents.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)
        Dim SenderIndex As Integer = -1
        Dim SenderValIx As Integer

        Try
            For Each sender As KeyValuePair (Of Integer, String) in MainControlModule.allSenderDict
                If sender.Value = SndInpTypeStr Then
                    SenderIndex = sender.Key
                End If

            Next
            ' When no name matches, SenderIndex stays -1 and SndTable is not touched. A missing
            ' key in listOfSenderValuesDict, or more pairs than SndTable's second dimension,
            ' throws into the silent Catch, leaving the pairs copied so far in place.
            If SenderIndex <> -1 then
                SenderValIx = 0
                For Each senderValue As KeyValuePair (Of Integer, Integer) in MainControlModule.listOfSenderValuesDict.Item(SenderIndex)
                    SndTable(SndPgIxTmp, senderValIx, 0) = senderValue.Key
                    SndTable(SndPgIxTmp, senderValIx, 1) = senderValue.Value
                    senderValIx += 1
                Next
            End If
            Exit Sub
        Catch ex As Exception
            If 0 Then MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Sets only the Y maximum and grid step, never the minimum. Scales up to 40 get a step of 5,
    ''' so 40 shows 8 grid intervals. Larger scales get a step of 10, so 60 shows 6.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
     THDChart.ChartAreas.Item(0).AxisY.Maximum() = ScaleIx

     If ScaleIx <= 40 Then
         THDChart.ChartAreas.Item(0).AxisY.MajorGrid.Interval() = 5
     ElseIf ScaleIx > 40 Then
         THDChart.ChartAreas.Item(0).AxisY.MajorGrid.Interval() = 10
     End If

 End Sub
    ''' <summary>
    ''' Every branch clears FastRqstRspns and RequestPending after its routine returns. All of them
    ''' restart PollingTimer except ScnTab and SetBootMode. A RequestType with no branch changes
    ''' nothing, so RequestPending stays True.
    ''' </summary>
    Private Sub HandleRequest()

     Select Case RequestType
         Case Requests.ChngHarmChn
            FastRqstRspns = False
            ChngHarmChn()
            RequestPending = False
            PollingTimer.Start()
            ' Re-enables the harmonic channel combo box that the SelectedIndexChanged handler
            ' disabled when it queued this request.
            BtnHarmChn_Enbl(True)

         Case Requests.ScnTab
             FastRqstRspns = False
             ' The password is asked for only when protection is on and configuration mode is not
             ' yet active. A correct password sets CnfgModeEnable, so later tab requests skip the
             ' prompt. CheckPassWord already calls SlctMainTab itself, and the call here then
             ' selects the final tab.
             If (PassPrtctEnbl = True) And (CnfgModeEnable = False) Then
                 If CheckPassWord() Then
                     SlctMainTab(MainTabIx)
                 Else
                     SlctMainTab(0)
                 End If
             Else
                 SlctMainTab(MainTabIx)
             End If
             RequestPending = False

         Case Requests.ReadFrmDev
             FastRqstRspns = False
             ReadFromDevice()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.ReadFrmFile
             FastRqstRspns = False
             ReadFromFile()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.WriteToDevice
             FastRqstRspns = False
             WriteToDevice()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.WriteToFile
             FastRqstRspns = False
             WriteToFile()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.ResetCounter
             FastRqstRspns = False
             CountersReset(CounterResetIndex)
             RequestPending = False
             PollingTimer.Start()

         Case Requests.EventRead
             FastRqstRspns = False
             EventRead()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.EventWrite
             FastRqstRspns = False
             EventWriteToFile()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.SetDevTime
             FastRqstRspns = False
             SetDeviceTime()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.SetBootMode
             FastRqstRspns = False
             SetDeviceBootMode()
             RequestPending = False

         Case Requests.CommuConnect
             FastRqstRspns = False
             OpenConnectionFrame()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.SimulateButton
             FastRqstRspns = False
             SendSimulateButton(SimButton)
             RequestPending = False
             PollingTimer.Start()

         Case Requests.SetMainsCounter
             FastRqstRspns = False
             WriteMainsCounters(CounterSetAddr, CounterSetVal)
             RequestPending = False
             PollingTimer.Start()

         Case Requests.LngReadFromDev
             FastRqstRspns = False
             LngReadFromDevice()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.LngWriteToFile
             FastRqstRspns = False
             WriteLngToFile()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.UploadLng
             FastRqstRspns = False
             UploadLanguage()
             RequestPending = False
             PollingTimer.Start()

         Case Requests.UploadUsrPg
             FastRqstRspns = False
             UploadUserOutputs()
             RequestPending = False
             PollingTimer.Start()

     End Select

 End Sub

    ''' <summary>
    ''' Shows passForm modally and reads GetSetPassMatch once it closes. SlctMainTab(1) matches no
    ''' Case, so its only effect is to clear LcdRdDataEnb. A mismatch returns to the view tab and
    ''' leaves configuration mode.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        CheckPassWord = False

        passForm.ShowDialog()
        Select Case passForm.GetSetPassMatch
         Case True
             SlctMainTab(1)
             CnfgModeEnable = True
             CheckPassWord = True

         Case False
             SlctMainTab(0)
             CnfgModeEnable = False
             CheckPassWord = False
     End Select

 End Function

    ''' <summary>
    ''' Value 0 shows the view tab control on page 0 of TbCntrl1_Main. The values 10 to 80 each show
    ''' one configuration tab control on page 1 and record it in MainTabIx and
    ''' My.Settings.MainTabPg. Case 0 saves the setting but leaves MainTabIx unchanged. Any other
    ''' value only clears LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)

     ' Cleared for every tab and set again only in Case 0, when the view control's first page is
     ' the selected one.
     LcdRdDataEnb = False

     Select Case tab
         Case 0
             ' Hides all nine tab controls first, so only the one made visible afterwards shows.
             AllConfgTbPgUnVisible()
             TbCntrl_AllViewScd.Visible = True
             TbCntrl_AllViewScd.Show()
             TrVw_MainScd.Select()
             TbCntrl1_Main.SelectTab(0)
             My.Settings.MainTabPg = 0
             If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                 LcdRdDataEnb = True
             End If


         Case 10
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_DevCnfg.Visible = True
             TbCntrl_DevCnfg.Show()
             TbCntrl_DevCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 10
             My.Settings.MainTabPg = 10

         Case 20
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_GensCnfg.Visible = True
             TbCntrl_GensCnfg.Show()
             TbCntrl_GensCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 20
             My.Settings.MainTabPg = 20

         Case 30
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_MainsCnfg.Visible = True
             TbCntrl_MainsCnfg.Show()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 30
             My.Settings.MainTabPg = 30

         Case 40
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_EngineCnfg.Visible = True
             TbCntrl_EngineCnfg.Show()
             TbCntrl_EngineCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 40
             My.Settings.MainTabPg = 40

         Case 50
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_SndCnfg.Visible = True
             TbCntrl_SndCnfg.Show()
             TbCntrl_SndCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 50
             My.Settings.MainTabPg = 50

         Case 60
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_DigINCnfg.Visible = True
             TbCntrl_DigINCnfg.Show()
             TbCntrl_DigINCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 60
             My.Settings.MainTabPg = 60

         Case 70
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_DigOUTCnfg.Visible = True
             TbCntrl_DigOUTCnfg.Show()
             TbCntrl_DigOUTCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 70
             My.Settings.MainTabPg = 70

         Case 80
             TbCntrl_AllViewScd.Visible = False
             AllConfgTbPgUnVisible()
             TbCntrl_CommCnfg.Visible = True
             TbCntrl_CommCnfg.Show()
             TbCntrl_CommCnfg.Select()
             TrVw_MainConfig.Select()
             TbCntrl1_Main.SelectTab(1)
             MainTabIx = 80
             My.Settings.MainTabPg = 80

     End Select

    End Sub

    ''' <summary>
    ''' Docks all nine tab controls with Fill, so whichever one SlctMainTab leaves visible fills its
    ''' container.
    ''' </summary>
    Private Sub AllConfgTbPgFillDock()

     TbCntrl_DevCnfg.Dock = DockStyle.Fill
     TbCntrl_GensCnfg.Dock = DockStyle.Fill
     TbCntrl_MainsCnfg.Dock = DockStyle.Fill
     TbCntrl_EngineCnfg.Dock = DockStyle.Fill
     TbCntrl_SndCnfg.Dock = DockStyle.Fill
     TbCntrl_DigINCnfg.Dock = DockStyle.Fill
     TbCntrl_DigOUTCnfg.Dock = DockStyle.Fill
     TbCntrl_CommCnfg.Dock = DockStyle.Fill
     TbCntrl_AllViewScd.Dock = DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Hides the view tab control as well as the eight configuration ones.
    ''' </summary>
    Private Sub AllConfgTbPgUnVisible()

     TbCntrl_DevCnfg.Visible = False
     TbCntrl_GensCnfg.Visible = False
     TbCntrl_MainsCnfg.Visible = False
     TbCntrl_EngineCnfg.Visible = False
     TbCntrl_SndCnfg.Visible = False
     TbCntrl_DigINCnfg.Visible = False
     TbCntrl_DigOUTCnfg.Visible = False
     TbCntrl_CommCnfg.Visible = False
     TbCntrl_AllViewScd.Visible = False

    End Sub

    ''' <summary>
    ''' Enables or disables only the eight configuration tab controls; TbCntrl_AllViewScd keeps its
    ''' state.
    ''' </summary>
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
     TbCntrl_DevCnfg.Enabled = sts
     TbCntrl_GensCnfg.Enabled = sts
     TbCntrl_MainsCnfg.Enabled = sts
     TbCntrl_EngineCnfg.Enabled = sts
     TbCntrl_SndCnfg.Enabled = sts
     TbCntrl_DigINCnfg.Enabled = sts
     TbCntrl_DigOUTCnfg.Enabled = sts
     TbCntrl_CommCnfg.Enabled = sts

    End Sub
    ''' <summary>
    ''' Writes HarmChnIx to register address 8194 through the globals MBRegisterDataVar and
    ''' MBDtAddrVar, which must both be set before Glb_WriteSingleRegister runs. No result is read
    ''' here, so HarmChnChck becomes True whatever the write's outcome.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBRegisterDataVar = HarmChnIx

        MBDtAddrVar = 8194
        Glb_WriteSingleRegister()

        HarmChnChck = True


    End Sub
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Acts only while AllEvntEnb is set. The selected index is clamped to 0..HarmChnIxMax, so a
    ''' cleared selection (-1) becomes 0 and 9 with a maximum of 7 becomes 7. The write itself
    ''' happens later in HandleRequest. Until then the combo box stays disabled, so no second change
    ''' can be queued.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
        If AllEvntEnb Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If


            HarmChnChck = False
            RequestType = Requests.ChngHarmChn
            RequestPending = True
            FastRqstRspns = True

            BtnHarmChn_Enbl(False)
        End If
    End Sub

    ''' <summary>
    ''' Together with the Down handler this keeps ScopeChrtSclIx in 1..5: the increment happens only
    ''' from 4 or below. Each change is saved to My.Settings.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        ' Decrements only from 2 or above, so the scale never drops below 1.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub
    ''' <summary>
    ''' Keeps the Y axis symmetric at ScaleIx times 1024 either way, so an index of 3 gives
    ''' -3072..3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas.Item(0).AxisY.Maximum() = ScaleIx * 1024
        ScopeChart.ChartAreas.Item(0).AxisY.Minimum() = ScaleIx * (-1024)
    End Sub

''' <summary>
''' AllLoopEnable is cleared before the form is disposed and the application exits.
''' </summary>
Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    AllLoopEnable = False
    Me.Dispose()
    Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' ScadaStart is called only when a connection is open and scan mode is not active. Otherwise
    ''' the connection form is just made visible.
    ''' </summary>
    Private Sub OpenConnectionFrame()
    frmMainConnection.Visible = True


    If (ConnectStatus = True) And (ScanModeActive = False) Then
        ScadaStart()
    End If

End Sub


''' <summary>
''' Runs only when protection is not already disabled. A correct password turns protection off,
''' swaps the two menu checks, enters configuration mode and saves the choice. A wrong one keeps
''' protection on, leaves configuration mode and leaves both checks unchanged.
''' </summary>
Private Sub DisableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles DisableTlStrpMnItm.Click
    If DisableTlStrpMnItm.Checked = False Then
        passForm.ShowDialog()
        Select Case passForm.GetSetPassMatch
            Case True
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Case False
                PassPrtctEnbl = True
                CnfgModeEnable = False
        End Select
    End If
End Sub

''' <summary>
''' Runs only when protection is not already enabled. A correct password turns protection on, swaps
''' the menu checks, leaves configuration mode and saves the choice, so the next tab request asks
''' for the password again.
''' </summary>
Private Sub EnableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles EnableTlStrpMnItm.Click
    If EnableTlStrpMnItm.Checked = False Then
        passForm.ShowDialog()
        Select Case passForm.GetSetPassMatch
            Case True
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Case False
                PassPrtctEnbl = False
        End Select
    End If
End Sub
    ''' <summary>
    ''' CheckedChanged also fires on the button being cleared, so each handler acts only when its
    ''' own button becomes checked.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rounds Val toward zero onto a multiple of FrmtVal. Steps below 1 are scaled by 10^DigAftrPnt
    ''' to work in integers. Example: Val 1.27, FrmtVal 0.05, DigAftrPnt 2 gives 127 Mod 5 = 2, then
    ''' (127-2)/100 = 1.25. Val 17 with step 5 gives 15, and -1.27 gives -1.25 because Mod keeps the
    ''' dividend's sign.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim ScalFctr As Integer = 1
        Dim tmpVal As Integer
        Dim tmpFrmt As Integer
        Dim tmpMod As Integer

        If FrmtVal < 1 Then
            ScalFctr = CInt(10 ^ DigAftrPnt)

        End If

        ' CInt rounds half to even, so with a step of 1 a Val of 2.5 becomes 2 before the Mod. A
        ' step that scales to 0, such as 0.001 with two digits, makes the Mod throw
        ' DivideByZeroException.
        tmpVal = CInt(Val * ScalFctr)                             '*** 1.25* 100/ 0.01
        tmpFrmt = CInt(FrmtVal * ScalFctr)                        '*** 0.01 * 100 /0.01
        tmpMod = tmpVal Mod tmpFrmt
        ClmpValue = CDec((tmpVal - tmpMod) / ScalFctr)

    End Function

    ''' <summary>
    ''' Builds seven words: year minus 2000, month, day, weekday, hour, minute and second. They come
    ''' from the PC clock, or from the date picker and the separate time picker. A year before 2000
    ''' does not fit a UShort, so the conversion throws and the Catch shows the message.
    ''' </summary>
    Private Sub SetDeviceTime()

        Dim TmBufDt(6) As UShort
        Dim ErrChk As Byte


        Try

            If RdBtn_Cnfg_MdPcTm.Checked Then     ' If PC Time has been selected
                Dim TmNow As DateTime = Now
                TmBufDt(0) = TmNow.Year - 2000
                TmBufDt(1) = TmNow.Month
                TmBufDt(2) = TmNow.Day
                TmBufDt(3) = TmNow.DayOfWeek         ' (DayOfWeek Enumeration) in this case 0 se first day of weke 

                TmBufDt(4) = TmNow.Hour()
                TmBufDt(5) = TmNow.Minute()
                TmBufDt(6) = TmNow.Second()


            Else
                TmBufDt(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                TmBufDt(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                TmBufDt(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                TmBufDt(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek

                TmBufDt(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                TmBufDt(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                TmBufDt(6) = DtTmPckr_Cnfg_MdTime.Value.Second

            End If

            ' ErrChk first holds the unlock result and then the write result. The seven words are
            ' written as one block at register 5120 only when the unlock returns 1. Any other
            ' value from either step shows "Write failed".
            ErrChk = 0

            ErrChk = UnLockDevCnfgRdPassWord()
            If ErrChk = 1 Then

                For ii As Integer = 0 To 6
                    MBWrRegBuf(ii) = TmBufDt(ii)
                Next ii

                MBDtAddrVar = 5120
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1

                ErrChk = Glb_WriteMultiRegister()
            End If
            If ErrChk <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)


        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Only queues SetDevTime; HandleRequest calls SetDeviceTime and restarts polling afterwards.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If AllEvntEnb Then
            RequestType = Requests.SetDevTime
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub
    ''' <summary>
    ''' Reads four three-character fields at positions 1, 5, 9 and 13, so it expects a zero-padded
    ''' dotted form with exactly three digits per field. Fields above 255 become 255. The octets
    ''' fill IpBuf(0..3), which must hold four bytes. The return value rebuilds the text as
    ''' three-digit fields, so 7 comes back as 007 and 300 as 255.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim ii As Integer = 0
        Dim tmpVal As Integer = 0
        RdIpTxtBx = ""

        ' No Try in this function: a non-numeric field makes CType throw, and a negative one makes
        ' CByte throw, to the caller.
        tmpVal = CType(Mid(FncStr, 1, 3), Integer)            'Ethernet Device IP //
        If tmpVal > 255 Then

            tmpVal = 255
        End If
        IpBuf(0) = CByte(tmpVal)

        tmpVal = CType(Mid(FncStr, 5, 3), Integer)             'Ethernet Device IP //
        If tmpVal > 255 Then

            tmpVal = 255
        End If
        IpBuf(1) = CByte(tmpVal)

        tmpVal = CType(Mid(FncStr, 9, 3), Integer)             'Ethernet Device IP //
        If tmpVal > 255 Then

            tmpVal = 255
        End If
        IpBuf(2) = CByte(tmpVal)


        tmpVal = CType(Mid(FncStr, 13, 3), Integer)             'Ethernet Device IP
        If tmpVal > 255 Then

            tmpVal = 255
        End If
        IpBuf(3) = CByte(tmpVal)

        For ii = 0 To 3
            RdIpTxtBx = RdIpTxtBx & String.Format("{0:000}", IpBuf(ii))
            If ii < 3 Then RdIpTxtBx = RdIpTxtBx & "."

        Next ii

    End Function
    ''' <summary>
    ''' Clamps the value to the control's Minimum and Maximum before assigning, because setting
    ''' Value out of range throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If 0 Then _
             MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

    ''' <summary>
    ''' Integer overload with the same clamping; for example, 500 on a control whose Maximum is 100
    ''' sets 100.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If 0 Then _
               MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try
    End Sub

End Class
End Namespace
