' Routes queued device and file requests from the form's buttons and menus, switches the main and
' configuration tab views, and clamps values into the form's controls. Event handlers queue work
' by setting RequestType, raising RequestPending and setting MBVariable.FastRqstRspns.
' HandleRequest then runs the matching operation, clears both flags and, in most cases, restarts
' PollingTimer. Password state is shared through PassPrtctEnbl and CnfgModeEnable, which decide
' whether a tab switch shows passForm first. The remaining helpers scale the THD and scope charts,
' pack the date and time into a Modbus block write, and convert IP text and register pairs.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.IO
Imports System.ComponentModel.ByteConverter
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    '====================================================================================
    ' METHOD --->>>
    '       SetScale_THD_Graph :
    ' DESCRIPTION --->>>
    '      This method is set Scale sensitivity.
    'INPUTs--->>>
    'ScaleIx       : scale index
    '====================================================================================
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)
        ' The scale index is used directly as the Y-axis ceiling. With 30 the axis tops out at 30
        ' with a grid line every 5; with 60 it tops out at 60 with a grid line every 10.
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If (ScaleIx <= 40) Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf (ScaleIx > 40) Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If
    End Sub


    ''' <summary>
    ''' Runs the single operation queued in RequestType. Every case clears FastRqstRspns and
    ''' RequestPending after its work, so a handler can queue a new request only after this one
    ''' finishes. All cases except 1 and 10 restart PollingTimer afterward. A RequestType outside 0
    ''' to 18 matches no case and leaves both flags as they are.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            'CHANGING SAMPLE POINT
            Case 0
                MBVariable.FastRqstRspns = False
                ' The combo box handler disables the harmonic channel box and queues this case.
                ' The box is re-enabled only here, after the channel register has been written.
                Call ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                Call BtnHarmChn_Enbl(True)
            Case 1                                                                                  'PASSWORD PROTECTION
                MBVariable.FastRqstRspns = False
                ' The password dialog is shown only when protection is on and configuration mode
                ' is not yet unlocked. Once CheckPassWord succeeds, CnfgModeEnable stays True, so
                ' later tab changes skip the dialog.
                If (PassPrtctEnbl = True) And (CnfgModeEnable <> True) Then
                    If CheckPassWord() Then
                        Call SlctMainTab(MainTabIx)
                    Else
                        ' If the password fails, the all-view tab is forced even though
                        ' CheckPassWord has already selected it.
                        Call SlctMainTab(0)
                    End If
                Else
                    Call SlctMainTab(MainTabIx)
                End If

                RequestPending = False
            Case 2                                                                                  'LOADING FROM DEVICE
                MBVariable.FastRqstRspns = False
                Call ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3                                                                                  'LOADING FROM FILE
                MBVariable.FastRqstRspns = False
                Call ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4                                                                                  'WRITING TO DEVICE
                MBVariable.FastRqstRspns = False
                Call WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5                                                                                  'WRITING TO FILE
                MBVariable.FastRqstRspns = False
                Call WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6                                                                                  'RELAY COUNTERS RESET
                MBVariable.FastRqstRspns = False
                Call CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()
            Case 7                                                                                  'EVENTS DATA READ
                MBVariable.FastRqstRspns = False
                Call EventRead()
                RequestPending = False
                PollingTimer.Start()
            Case 8                                                                                  'EVENTS DATA WRITE
                MBVariable.FastRqstRspns = False
                Call EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 9                                                                                  'SET DEVICE TIME
                MBVariable.FastRqstRspns = False
                Call SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case 10                                                                                 'SET DEVICE BOOT MODE
                MBVariable.FastRqstRspns = False
                Call SetDeviceBootMode()
                RequestPending = False
            Case 11                                                                                 'CONNECTING FRAME 
                MBVariable.FastRqstRspns = False
                Call OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()
            Case 12                                                                                 'SIMULATE BUTTON
                MBVariable.FastRqstRspns = False
                Call SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()
            Case 13                                                                                 'WRITE CONTROL REGISTER
                MBVariable.FastRqstRspns = False
                Call WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()
            Case 14                                                                                 'LANGUAGE READ FROM DEVICE
                MBVariable.FastRqstRspns = False
                Call LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 15                                                                                 'LANGUAGE WRITE TO FILE
                MBVariable.FastRqstRspns = False
                Call WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 16                                                                                 'LANGUAGE UPLOAD 
                MBVariable.FastRqstRspns = False
                Call UploadLanguage()
                RequestPending = False
                PollingTimer.Start()
            Case 17                                                                                 'UPLOAD USER OUTPUTS
                MBVariable.FastRqstRspns = False
                Call UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()
            Case 18                                                                                 'SET ENGINE RUN HOURS
                MBVariable.FastRqstRspns = False
                Call SetEngineRunHours()
                RequestPending = False
                PollingTimer.Start()
        End Select
    End Sub

    ''' <summary>
    ''' Shows the modal password form and records the outcome in CnfgModeEnable, which HandleRequest
    ''' case 1 checks on later requests. SlctMainTab(1) matches none of SlctMainTab's cases, so on
    ''' success its only effect is clearing LcdRdDataEnb. The caller then selects the real
    ''' configuration page.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim RetrnSts As Boolean = False
        passForm.ShowDialog()
        If passForm.GetSetPassMatch Then
            Call SlctMainTab(1)
            CnfgModeEnable = True
            RetrnSts = True
        Else
            Call SlctMainTab(0)
            CnfgModeEnable = False
            RetrnSts = False
        End If

        Return RetrnSts

    End Function

    '====================================================================================
    ' METHOD ---> SlctMainTab : This method is changing main tabs .
    '====================================================================================
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' LCD data reading is turned off on every tab switch. It is turned back on only in case 0,
        ' and only when the all-view control's first page is selected. A tab value with no
        ' matching case therefore just leaves it off.
        LcdRdDataEnb = False
        Dim Rst As Integer = tab
        Select Case (Rst)
            ' MainTabIx is not changed here, so leaving configuration keeps the last configuration
            ' page. HandleRequest case 1 then returns to that page next time.
            Case 0                                                      'ALL VIEW
                Call AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                ' The chosen page is stored in user settings, along with MainTabIx in the
                ' configuration cases.
                My.Settings.MainTabPg = 0
                If (TbCntrl_AllViewScd.SelectedIndex = 0) Then
                    LcdRdDataEnb = True
                End If
            ' Each configuration case follows the same pattern: hide every panel, show one, select
            ' outer tab 1, and record the page in MainTabIx and settings. Cases run in steps of
            ' ten from 10 to 90.
            Case 10                                                     'DEVICE CONFIGURATION
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10
                My.Settings.MainTabPg = 10
            Case 20                                                     'GENERATOR CONFIGURATION
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20
                My.Settings.MainTabPg = 20
            Case 30                                                     'MAINS CONFIGURATION
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30
                My.Settings.MainTabPg = 30
            Case 40
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40
                My.Settings.MainTabPg = 40
            Case 50
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50
                My.Settings.MainTabPg = 50
            Case 60
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60
                My.Settings.MainTabPg = 60
            Case 70
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70
                My.Settings.MainTabPg = 70
            Case 80
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80
                My.Settings.MainTabPg = 80
            Case 90
                TbCntrl_AllViewScd.Visible = False
                Call AllConfgTbPgUnVisible()
                TbCntrl_Synchronization.Visible = True
                TbCntrl_Synchronization.Show()
                TbCntrl_Synchronization.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 90
                My.Settings.MainTabPg = 90
        End Select
    End Sub

    '====================================================================================
    ' METHOD --->>> AllConfgTbPgFillDock : This method is docking data.
    '====================================================================================
    Private Sub AllConfgTbPgFillDock()
        ' All panels fill the same area, so visibility alone decides which panel is seen.
        ' SlctMainTab depends on this when it hides all panels and then shows one.
        TbCntrl_DevCnfg.Dock = DockStyle.Fill
        TbCntrl_GensCnfg.Dock = DockStyle.Fill
        TbCntrl_MainsCnfg.Dock = DockStyle.Fill
        TbCntrl_EngineCnfg.Dock = DockStyle.Fill
        TbCntrl_SndCnfg.Dock = DockStyle.Fill
        TbCntrl_DigINCnfg.Dock = DockStyle.Fill
        TbCntrl_DigOUTCnfg.Dock = DockStyle.Fill
        TbCntrl_CommCnfg.Dock = DockStyle.Fill
        TbCntrl_Synchronization.Dock = DockStyle.Fill
        TbCntrl_AllViewScd.Dock = DockStyle.Fill
    End Sub

    '====================================================================================
    ' METHOD --->>> AllConfgTbPgUnVisible : This method is configuration all tabs unvisible.
    '====================================================================================
    Private Sub AllConfgTbPgUnVisible()
        ' The all-view panel is hidden too. Every SlctMainTab case calls this first and then makes
        ' its own panel visible.
        TbCntrl_DevCnfg.Visible = False
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_MainsCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False
        TbCntrl_Synchronization.Visible = False
        TbCntrl_AllViewScd.Visible = False
    End Sub

    '====================================================================================
    ' METHOD --->>> AllConfgTbPgEnbDis : This method is active or not the data.
    '====================================================================================
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
        ' Enables or disables every configuration panel. The all-view panel is not included and
        ' keeps its current state.
        TbCntrl_DevCnfg.Enabled = sts
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_MainsCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts
        TbCntrl_Synchronization.Enabled = sts
    End Sub


    '====================================================================================
    ' METHOD ---> ChngHarmChn : This method is changing channel.
    '==================================================================================== 
    Private Sub ChngHarmChn()
        ' Writes the selected harmonic channel index to the single register at &H2002 through the
        ' shared MBVariable fields. The data value and address must be set before
        ' Glb_WriteSingleRegister is called. HarmChnChck turns True only after the write call, and
        ' the combo box handler clears it when it queues a change.
        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = &H2002
        MBVariable.Glb_WriteSingleRegister()
        HarmChnChck = True
    End Sub


    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        ' Enables or disables only the harmonic channel combo box. Case 0 of HandleRequest passes
        ' True after the channel write.
        If (enbl = True) Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub


    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        ' Selection changes are acted on only while MBVariable.AllEvntEnb is True. This lets code
        ' fill the combo box without queuing a device write.
        If (MBVariable.AllEvntEnb = True) Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected, which clamps to 0. Any index above
            ' HarmChnIxMax clamps to the maximum.
            If (HarmChnIx > HarmChnIxMax) Then
                HarmChnIx = HarmChnIxMax
            ElseIf (HarmChnIx < 0) Then
                HarmChnIx = 0
            End If

            HarmChnChck = False

            RequestType = 0
            RequestPending = True
            MBVariable.FastRqstRspns = True
            ' The box stays disabled until HandleRequest case 0 finishes the write, so the user
            ' cannot queue a second channel change.
            Call BtnHarmChn_Enbl(False)
        End If
    End Sub



    Private Sub Btn_Scope_Graph_Scl_Up_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If (MBVariable.AllEvntEnb = True) Then

        End If

        ' Raising only from an index of 4 or less caps the index at 5. The down button lowers only
        ' from 2 or more, so the index stays between 1 and 5 once it starts in that range.
        If (ScopeChrtSclIx <= 4) Then
            ScopeChrtSclIx = ScopeChrtSclIx + 1
            Call SetScale_Scope_Graph(ScopeChrtSclIx)
            ' The scale index is saved to user settings on each step, so the user's choice is kept
            ' between sessions.
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If (MBVariable.AllEvntEnb = True) Then

        End If

        If (ScopeChrtSclIx >= 2) Then

            ScopeChrtSclIx = ScopeChrtSclIx - 1
            Call SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ' The Y axis is symmetric in steps of 1024 per index. With index 3 it spans -3072 to 3072.
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024

    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Loop execution is stopped through AllLoopEnable before the form is disposed and the
        ' application exits.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    Private Sub OpenConnectionFrame()

        ' Shows the connection form. The SCADA display starts only when a connection already
        ' exists and scan mode is not active.
        frmMainConnection.Visible = True

        If (MBVariable.ConnectStatus = True) And (ScanModeActive = False) Then
            Call ScadaStart()
        End If
    End Sub

    Private Sub DisableTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        ' Acts only when the item is not already checked. A successful password turns protection
        ' off, unlocks configuration mode and saves the choice to settings.
        If (DisableTlStrpMnItm.Checked = False) Then

            passForm.ShowDialog()
            If (passForm.GetSetPassMatch = True) Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Else
                ' On a wrong password, protection stays on and configuration mode is locked. The
                ' check marks are not changed.
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If

        End If

    End Sub

    Private Sub EnableTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Turning protection back on also needs the password. On success, configuration mode is
        ' locked, so the next tab change asks for the password again.
        If (EnableTlStrpMnItm.Checked = False) Then

            passForm.ShowDialog()
            If (passForm.GetSetPassMatch = True) Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Else
                ' On a wrong password, protection stays off and the check marks are not changed.
                PassPrtctEnbl = False
            End If
        End If

    End Sub

    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        ' With PC time selected, the pickers are disabled, because SetDeviceTime then reads the PC
        ' clock and ignores them.
        If (RdBtn_Cnfg_MdPcTm.Checked) Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        ' With user time selected, the date and time pickers are enabled, because SetDeviceTime
        ' reads the date picker and the time picker separately.
        If (RdBtn_Cnfg_MdUsrTm.Checked) Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    ' Clamps Value to valid for UpDown Control and with FormatVal step
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        ' Rounds Val down toward zero to a whole multiple of FrmtVal. Fractional steps are first
        ' scaled to integers by 10 to the power DigAftrPnt. For example, with Val 12.37, FrmtVal
        ' 0.5 and DigAftrPnt 2, the multiplier is 100, so 1237 Mod 50 is 37 and the result is
        ' (1237 - 37) / 100 = 12.00.
        Dim ValCnvrt As Decimal
        Dim ValInt As Integer
        Dim FrmtValInt As Integer
        Dim ModSGM As Integer
        Dim TempMult As Integer = 1

        ' Steps of 1 or more are used unscaled. DigAftrPnt matters only for fractional steps.
        If (FrmtVal < 1) Then
            TempMult = CInt(Math.Pow(10, DigAftrPnt))
        End If

        ValInt = Convert.ToInt32(Val * TempMult)
        FrmtValInt = Convert.ToInt32(FrmtVal * TempMult)

        ' VB Mod takes the sign of the dividend. A negative Val such as -12.37 therefore gives
        ' -12.00, rounded toward zero rather than down.
        ModSGM = ValInt Mod FrmtValInt

        ValCnvrt = CDec((ValInt - ModSGM) / TempMult)

        Return ValCnvrt
    End Function

    Private Sub SetDeviceTime()
        Try

            ' Seven words in this order: year minus 2000, month, day, day of week, hour, minute,
            ' second. Day of week follows .NET DayOfWeek, with Sunday as 0 and Saturday as 6.
            Dim AllTimeArray(6) As UShort

            If (RdBtn_Cnfg_MdPcTm.Checked = True) Then

                Dim TmNow As DateTime = Now
                AllTimeArray(0) = (TmNow.Year - 2000)
                AllTimeArray(1) = (TmNow.Month)
                AllTimeArray(2) = (TmNow.Day)
                AllTimeArray(3) = (TmNow.DayOfWeek)


                AllTimeArray(4) = (TmNow.Hour)
                AllTimeArray(5) = (TmNow.Minute)
                AllTimeArray(6) = (TmNow.Second)

            Else
                ' In user mode the date parts come from the date picker and the clock parts from
                ' the time picker. A year before 2000 fails the conversion to UShort, and the
                ' catch below then skips the write.
                AllTimeArray(0) = (DtTmPckr_Cnfg_MdDate.Value.Year - 2000)
                AllTimeArray(1) = (DtTmPckr_Cnfg_MdDate.Value.Month)
                AllTimeArray(2) = (DtTmPckr_Cnfg_MdDate.Value.Day)
                AllTimeArray(3) = (DtTmPckr_Cnfg_MdDate.Value.DayOfWeek)

                AllTimeArray(4) = (DtTmPckr_Cnfg_MdTime.Value.Hour)
                AllTimeArray(5) = (DtTmPckr_Cnfg_MdTime.Value.Minute)
                AllTimeArray(6) = (DtTmPckr_Cnfg_MdTime.Value.Second)

            End If


            Dim Result As Byte = 0
            Dim Idx As Integer

            ' The time is written only when the unlock call returns 1. Any other result leaves the
            ' device untouched, and the caller is not told.
            Result = UnLockDevCnfgRdPassWord()

            If (Result = 1) Then

                For Idx = 0 To 6

                    ' The words are copied into the shared write buffer before the address and
                    ' block sizes are set, because Glb_WriteMultiRegister sends from that buffer.
                    MBVariable.MBWrRegBuf(Idx) = AllTimeArray(Idx)

                Next

                MBVariable.MBDtAddrVar = &H1400                         'ADRESA ZA SET DEVICE TIME     
                ' One block of seven words, matching the seven entries of AllTimeArray.
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1
                Result = MBVariable.Glb_WriteMultiRegister()


            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If (MBVariable.AllEvntEnb = True) Then
            ' Only queues request 9. The device write itself happens later, in HandleRequest.
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Parses fixed-width dotted text such as 010.020.300.004. It reads three characters at
    ''' positions 1, 5, 9 and 13 into IpBuf, which needs at least four elements. It returns the
    ''' zero-padded form; that example gives 010.020.255.004.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String
        Dim RetStr As String
        Dim Idx As Integer
        Dim GetPart As Integer = 0

        ' The three-character substring is converted to Integer by implicit conversion. A group
        ' that is not numeric raises from that conversion, and this function does not catch it.
        GetPart = Mid(FncStr, 1, 3)

        ' Each octet is capped at 255 so that CByte accepts it.
        If (GetPart > 255) Then
            GetPart = 255
        End If

        IpBuf(0) = CByte(GetPart)

        GetPart = Mid(FncStr, 5, 3)

        If (GetPart > 255) Then
            GetPart = 255
        End If

        IpBuf(1) = CByte(GetPart)


        GetPart = Mid(FncStr, 9, 3)

        If (GetPart > 255) Then
            GetPart = 255
        End If

        IpBuf(2) = CByte(GetPart)

        GetPart = Mid(FncStr, 13, 3)

        If (GetPart > 255) Then
            GetPart = 255
        End If

        IpBuf(3) = CByte(GetPart)

        RetStr = ""
        For Idx = 0 To 3
            ' Each octet is padded to three digits, so the result has the same fixed layout the
            ' parser reads.
            RetStr = RetStr & String.Format("{0:000}", IpBuf(Idx))
            If (Idx < 3) Then

                RetStr = RetStr & "."
            End If
        Next

        Return RetStr

    End Function

    ''' <summary>
    ''' Sets the control to val, clamped to the control's Minimum and Maximum. The Byte, Integer,
    ''' UInt16 and Decimal overloads share this logic, and the compiler picks one by the argument's
    ''' type. Any exception from setting Value is swallowed.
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

        End Try

    End Sub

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

        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If


        Catch ex As Exception

        End Try

    End Sub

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

        End Try

    End Sub

    ''' <summary>
    ''' Treats val as a scaled integer and divides it by 10 for each decimal place the control
    ''' shows. With DecimalPlaces 1, 235 becomes 23.5; with DecimalPlaces 2 it becomes 2.35.
    ''' Controls with more than two decimal places are left unchanged.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim ValDbl As Double

        Try
            Select Case (numUpDown.DecimalPlaces)
                Case (0)
                    ValDbl = val
                Case (1)
                    ValDbl = val / 10
                Case (2)
                    ValDbl = val / 100
                Case Else
                    Return
            End Select

            ' After scaling, the result is clamped to the control's range the same way
            ' SetNumUpDwnValue clamps.
            If (ValDbl > numUpDown.Maximum) Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf (ValDbl < numUpDown.Minimum) Then
                numUpDown.Value = numUpDown.Minimum
            Else
                numUpDown.Value = ValDbl
            End If


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Selects Ix, clamped to the last item. For an empty list, Count - 1 is -1, which clears the
    ''' selection. Setting SelectedIndex raises SelectedIndexChanged when the index changes. For
    ''' CmbBx_HarmChnIx, that queues a channel write if MBVariable.AllEvntEnb is True.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)
        Try
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf (Ix < 0) Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same as the UInt16 overload, but negative indexes clamp to 0.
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

        End Try

    End Sub

    ''' <summary>
    ''' Unpacks two 16-bit registers into four octets, low byte first within each register, and
    ''' formats them as twelve digits with no separators. With &amp;H0A0B and &amp;H0302 the octets
    ''' are 11, 10, 2 and 3, which gives 011010002003.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UShort, ByVal IpVal2 As UShort) As String

        Try
            Dim RetStr As String
            RetStr = ""
            RetStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return RetStr
        Catch ex As Exception

            Return ""

        End Try
    End Function
End Class
End Namespace
