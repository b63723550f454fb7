' Gives the main form its request dispatcher and a set of screen and device helpers. Button, combo
' and menu handlers record a RequestType code, set RequestPending and FastRqstRspns, and return.
' HandleRequest later runs the matching action, clears both flags and, for most codes, restarts
' PollingTimer. Device writes go through shared Modbus variables (MBDtAddrVar, MBRegisterDataVar,
' MBWrRegBuf and the block counts), and these must be filled before Glb_WriteSingleRegister or
' Glb_WriteMultiRegister is called. The rest clamps values into controls, switches the visible
' configuration tab behind an optional password, scales the THD and scope charts, and converts IP
' bytes to and from text.
Imports System.Net.Sockets
Imports DK_MODBUS
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

#Region " Request Type Constants "
    ''' <summary>
    ''' Request codes that the handlers store in RequestType and that HandleRequest matches. Each of
    ''' the eighteen values from 0 to 17 is distinct, and a code with no matching Case there is
    ''' ignored.
    ''' </summary>
    Friend Const t_RequestHarmChn As Integer = 0
    Friend Const t_RequestSlctMainTab As Integer = 1
    Friend Const t_RequestReadFrmDev As Integer = 2
    Friend Const t_RequestReadFrmFile As Integer = 3
    Friend Const t_RequestWriteToDev As Integer = 4
    Friend Const t_RequestWriteToFile As Integer = 5
    Friend Const t_RequestCntrsReset As Integer = 6
    Friend Const t_RequestEvntRead As Integer = 7
    Friend Const t_RequestEvntWrite As Integer = 8
    Friend Const t_RequestSetDevTmClk As Integer = 9
    Friend Const t_RequestSetBootMode As Integer = 10
    Friend Const t_RequestOpenConnection As Integer = 11
    Friend Const t_RequestSimulateButton As Integer = 12
    Friend Const t_RequestWriteMainsCounters As Integer = 13
    Friend Const t_RequestLngReadFrmDev As Integer = 14
    Friend Const t_RequestLngWriteToFile As Integer = 15
    Friend Const t_RequestLangUpDload As Integer = 16
    Friend Const t_RequestUserOutputsUpDload As Integer = 17
#End Region

#Region "THD DelegatE"

    ''' <summary>
    ''' Sets the THD chart's Y ceiling to ScaleIx itself and picks the grid spacing from it. Up to
    ''' 40, lines fall every 5 units, so 40 gives eight bands; above 40 they fall every 10, so 100
    ''' gives ten bands. The ElseIf covers every value above 40, so one of the two intervals is
    ''' always set.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)

        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx

        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub

#End Region

#Region "Request Manager"

    ''' <summary>
    ''' Runs the one operation named by RequestType. Each case clears FastRqstRspns first, then
    ''' calls the action, then clears RequestPending, so the pending flag stays set for the whole
    ''' device or file operation. If the action throws, the lines after it are not reached. Most
    ''' cases restart PollingTimer afterwards; the tab-selection and boot-mode cases do not. An
    ''' unknown code falls to Case Else and leaves both flags as they were.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType

            Case t_RequestHarmChn

                FastRqstRspns = False

                ChngHarmChn()

                RequestPending = False

                PollingTimer.Start()       'enable switch to lcd

                ' Re-enables the channel combo, which its SelectedIndexChanged handler disabled
                ' when it queued this request.
                BtnHarmChn_Enbl(True)
                '-------------------------------------------------------------
            Case t_RequestSlctMainTab

                FastRqstRspns = False

                ' The password is asked only while protection is on and configuration mode is off.
                ' A correct entry sets CnfgModeEnable, so later tab requests skip the prompt. A
                ' wrong entry lands on view page 0 instead of MainTabIx.
                If PassPrtctEnbl And CnfgModeEnable = False Then
                    If CheckPassWord() Then       'manual
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If

                RequestPending = False

                '-------------------------------------------------------------
            Case t_RequestReadFrmDev

                FastRqstRspns = False

                ReadFromDevice()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestReadFrmFile

                FastRqstRspns = False

                ReadFromFile()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestWriteToDev

                FastRqstRspns = False

                WriteToDevice()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestWriteToFile

                FastRqstRspns = False

                WriteToFile()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestCntrsReset

                FastRqstRspns = False

                ' CounterResetIndex, SimButton, CounterSetAddr and CounterSetVal are read from
                ' form fields only when the request runs, so they must still hold the intended
                ' values when HandleRequest gets to them.
                CountersReset(CounterResetIndex)

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestEvntRead

                FastRqstRspns = False

                EventRead()

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------
            Case t_RequestEvntWrite

                FastRqstRspns = False

                EventWriteToFile()

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------
            Case t_RequestSetDevTmClk

                FastRqstRspns = False

                SetDeviceTime()

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------
            Case t_RequestSetBootMode

                FastRqstRspns = False

                SetDeviceBootMode()

                RequestPending = False

                '-------------------------------------------------------------
            Case t_RequestOpenConnection

                FastRqstRspns = False

                OpenConnectionFrame()

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------
            Case t_RequestSimulateButton

                FastRqstRspns = False

                SendSimulateButton(SimButton)

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------
            Case t_RequestWriteMainsCounters

                FastRqstRspns = False

                WriteMainsCounters(CounterSetAddr, CounterSetVal)

                RequestPending = False

                PollingTimer.Start()    'enable switch to lcd

                '-------------------------------------------------------------

            Case t_RequestLngReadFrmDev

                FastRqstRspns = False

                LngReadFromDevice()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestLngWriteToFile

                FastRqstRspns = False

                WriteLngToFile()

                RequestPending = False

                PollingTimer.Start()

                '-------------------------------------------------------------
            Case t_RequestLangUpDload

                FastRqstRspns = False

                UploadLanguage()

                RequestPending = False

                PollingTimer.Start()
                '-------------------------------------------------------------
            Case t_RequestUserOutputsUpDload

                FastRqstRspns = False

                UploadUserOutputs()

                RequestPending = False

                PollingTimer.Start()
                '-------------------------------------------------------------
            Case Else

        End Select
    End Sub

#End Region

#Region "Password"

    ''' <summary>
    ''' Shows the password dialog modally and reads its match result once it closes. A match turns
    ''' configuration mode on and returns True; a miss turns it off, switches to page 0 and returns
    ''' False. The caller then selects the final tab itself.
    ''' </summary>
    Private Function CheckPassWord() As Boolean

        Dim match As Boolean = False

        passForm.ShowDialog()

        If passForm.GetSetPassMatch Then
            SlctMainTab(1)
            CnfgModeEnable = True
            match = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            match = False
        End If

        Return match

    End Function

#End Region

#Region "Main Tab"

    ''' <summary>
    ''' Switches between the view page (code 0) and the nine configuration controls (codes 10 to
    ''' 90). Each configuration case hides everything, shows just its own control, and selects the
    ''' configuration tree and page 1 of TbCntrl1_Main. It then records the code in MainTabIx and
    ''' My.Settings.MainTabPg. Code 0 records only the setting and leaves MainTabIx unchanged. Any
    ''' other code only clears LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' LCD reads stop for every switch and are re-enabled only when the view page is shown on
        ' its first tab.
        LcdRdDataEnb = False
        Select Case tab

            Case 0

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
            Case 90

                TbCntrl_AllViewScd.Visible = False

                AllConfgTbPgUnVisible()

                TbCntrl_Synchronization.Visible = True
                TbCntrl_Synchronization.Show()
                TbCntrl_Synchronization.Select()

                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 90
                My.Settings.MainTabPg = 90
        End Select

        If tab = 0 Then
        End If
    End Sub

    ''' <summary>
    ''' All ten controls fill the same parent area, so whichever one SlctMainTab makes visible takes
    ''' the whole space.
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
        TbCntrl_Synchronization.Dock = DockStyle.Fill

        TbCntrl_AllViewScd.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Hides every configuration control and the view control, so that callers can show exactly one
    ''' afterwards.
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
        TbCntrl_Synchronization.Visible = False

        TbCntrl_AllViewScd.Visible = False
    End Sub

    ''' <summary>
    ''' Enables or disables the nine configuration controls together; the view control is left as it
    ''' is.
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
        TbCntrl_Synchronization.Enabled = sts

    End Sub

#End Region

#Region "Change Harmonic Channel"

    ''' <summary>
    ''' Writes the chosen harmonic channel to register 0x2002. The data and address must be placed
    ''' in the shared Modbus variables before the write call, which reads them from there.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = &H2002

        'write the register
        Glb_WriteSingleRegister()

        ' Set after the write returns; the combo handler cleared it when it queued the change.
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
    ''' Ignored while AllEvntEnb is False. A SelectedIndex of -1 (no selection) becomes channel 0,
    ''' and anything above HarmChnIxMax is cut to that maximum. The combo stays disabled until
    ''' HandleRequest finishes the write, so only one change can be queued at a time.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        If AllEvntEnb = True Then

            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex

            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If

            HarmChnChck = False

            RequestType = t_RequestHarmChn
            RequestPending = True

            ' Set together with RequestPending; HandleRequest clears both once the request is
            ' served.
            FastRqstRspns = True

            BtnHarmChn_Enbl(False)

        End If

    End Sub

#End Region

#Region "SCOPE Scale"

    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        If AllEvntEnb = True Then
        End If

        ' Steps the scale up to at most 5. The step down stops at 1, so the index stays within 1
        ' to 5. The AllEvntEnb check above has no body, so the change applies in every case.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If


    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then
        End If

        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub


    ''' <summary>
    ''' Makes the Y axis symmetric around zero in steps of 1024. Index 3 gives -3072 to 3072, and
    ''' the allowed range of 1 to 5 spans ±1024 to ±5120.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024

    End Sub

#End Region


#Region "MENU CLICK"

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Cleared before the form is disposed, so loops that test AllLoopEnable stop running.
        AllLoopEnable = False
        Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        AboutFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Makes the connection form visible and, when already connected and no scan is running, calls
    ''' ScadaStart.
    ''' </summary>
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True

        If ConnectStatus = True And ScanModeActive = False Then
            ScadaStart()
        End If

    End Sub

    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        ' Acts only when the item is not yet checked. A correct password turns protection off,
        ' swaps the two check marks, enables configuration mode and records the choice in
        ' My.Settings. A wrong one keeps protection on and configuration mode off.
        If DisableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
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

    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click

        ' Acts only when the item is not yet checked. A correct password turns protection back on,
        ' swaps the check marks, leaves configuration mode and records the choice in My.Settings.
        If EnableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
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

    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged

        ' Each radio handler tests its own Checked state, so only the newly checked button's
        ' handler acts. PC time disables both pickers; the user-time handler below enables them.
        If RdBtn_Cnfg_MdPcTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If

    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged

        If RdBtn_Cnfg_MdUsrTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If

    End Sub

#End Region

#Region "Value Clamper"

    ''' <summary>
    ''' Value Clamper 
    ''' </summary>
    ''' <param name="val">Clamp value</param>
    ''' <param name="frmtval">Format Value</param>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        ' Rounds Val down to a whole multiple of FrmtVal, working in integers. A step below 1
        ' scales both values by 10^DigAftrPnt first. For example, Val 12.37 with step 0.05 and two
        ' digits gives DivFctr 100, IntVal 1237 and IntFrmt 5; the remainder is 2, so the clamp is
        ' 1235 and the result 12.35. A step of 1 or more keeps DivFctr at 1, so 27 with step 5
        ' gives 25.
        Dim DivFctr As Integer = 1
        Dim IntVal As Integer
        Dim IntFrmt As Integer
        Dim valmd As Integer
        Dim valclmp As Integer
        Dim valres As Decimal

        ' to put the fvalue as integer and then clamp it value
        If FrmtVal < 1 Then
            DivFctr = Math.Pow(10, DigAftrPnt)
        End If

        ' Convert.ToInt32 rounds halves to the nearest even integer, so digits beyond DigAftrPnt
        ' are rounded before the clamp is applied.
        IntVal = Convert.ToInt32(Val * DivFctr)

        ' to calculate the clamper module
        IntFrmt = Convert.ToInt32(FrmtVal * DivFctr)

        ' VB's Mod keeps the sign of the dividend, so a negative value moves toward zero: -1237
        ' with step 5 gives -1235. A step that rounds to 0 makes Mod throw.
        valmd = IntVal Mod IntFrmt
        valclmp = IntVal - valmd

        valres = Convert.ToDecimal(valclmp / DivFctr)


        Return valres

    End Function

#End Region

#Region "Set Device Time"

    ''' <summary>
    ''' Builds seven words, either from the PC clock or from the two pickers. It then unlocks
    ''' configuration mode and writes the words as one block at 0x1400, but only if the unlock
    ''' returns 1. Exceptions are caught here, so HandleRequest still reaches its flag resets.
    ''' </summary>
    Private Sub SetDeviceTime()

        Dim i As Integer
        Dim val As Byte
        Dim msgvar As Integer

        Try

            Dim DtBffVar As UShort()

            ReDim DtBffVar(6)

            If RdBtn_Cnfg_MdPcTm.Checked = True Then

                Dim TmNow As DateTime = Now
                ' The year is sent as an offset from 2000, and the weekday as the .NET DayOfWeek
                ' value, Sunday being 0 and Saturday 6.
                DtBffVar(0) = TmNow.Year - 2000
                DtBffVar(1) = TmNow.Month
                DtBffVar(2) = TmNow.Day
                DtBffVar(3) = TmNow.DayOfWeek
                DtBffVar(4) = TmNow.Hour
                DtBffVar(5) = TmNow.Minute
                DtBffVar(6) = TmNow.Second
            Else

                ' The date fields come from the date picker and the time fields from the separate
                ' time picker.
                DtBffVar(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                DtBffVar(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                DtBffVar(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                DtBffVar(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                DtBffVar(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                DtBffVar(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                DtBffVar(6) = DtTmPckr_Cnfg_MdTime.Value.Second

            End If


            '7 registers from 0x1400
            'Mday,wdday,wkdy,hr,min,sec


            val = 0

            ' ------------------------------------------------ 
            'ENTER CONFIGURATION MODE
            'set the device in configuration mode
            ' ------------------------------------------------ 
            val = UnLockDevCnfgRdPassWord()

            ' ------------------------------------------------ 
            'WRITE TO DEVICE IF  UNLOCK DEVICE IS SUCCESFULL
            If val = 1 Then

                ' Copies the seven words into the shared buffer that Glb_WriteMultiRegister sends.
                ' The address and block sizes below must also be set before that call.
                For i = 0 To 6
                    MBWrRegBuf(i) = DtBffVar(i)
                Next

                MBDtAddrVar = &H1400
                ' One block of seven words covers registers 0x1400 to 0x1406.
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1

                val = Glb_WriteMultiRegister()

            End If

            ' ------------------------------------------------ 




        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Queues the clock write for HandleRequest when events are enabled. The radio buttons decide,
    ''' when the request runs, whether PC time or picker time is sent.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If AllEvntEnb = True Then

            RequestType = t_RequestSetDevTmClk
            RequestPending = True

            FastRqstRspns = True

        End If
    End Sub

#End Region

#Region "Text To Ip Address"

    ''' <summary>
    ''' Reads a fixed-width dotted address. Mid is 1-based, so the octets come from characters 1-3,
    ''' 5-7, 9-11 and 13-15, and the separators at 4, 8 and 12 are skipped. Each octet above 255 is
    ''' capped, so 300 becomes 255. IpBuf is filled in place and must hold at least four bytes. The
    ''' return value rebuilds the text with every octet zero-padded to three digits, so 5 comes back
    ''' as 005. Non-numeric or negative fields throw from CInt or CByte, and nothing here catches
    ''' them.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim i As Integer
        Dim temp As Integer
        Dim res As String

        temp = 0
        temp = CInt(Mid(FncStr, 1, 3))
        If temp > 255 Then temp = 255
        IpBuf(0) = CByte(temp)

        temp = CInt(Mid(FncStr, 5, 3))
        If temp > 255 Then temp = 255
        IpBuf(1) = CByte(temp)

        temp = CInt(Mid(FncStr, 9, 3))
        If temp > 255 Then temp = 255
        IpBuf(2) = CByte(temp)

        temp = CInt(Mid(FncStr, 13, 3))
        If temp > 255 Then temp = 255
        IpBuf(3) = CByte(temp)

        res = ""

        For i = 0 To 3
            res = res & String.Format("{0:000}", IpBuf(i))
            If i < 3 Then
                res = res & "."
            End If
        Next

        Return res

    End Function

#End Region

#Region "Set Numupdown Value To Value"

    ''' <summary>
    ''' Clamps val into the control's Minimum to Maximum range before assigning it, because setting
    ''' NumericUpDown.Value outside that range throws. The Byte, Integer, UInt16 and Decimal
    ''' overloads share this logic, so callers can pass register values without converting them
    ''' first. Errors are caught and ignored.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        Dim msgvar As Integer

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        Dim msgvar As Integer

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)

        Dim msgvar As Integer

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Dim msgvar As Integer

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Treats val as a fixed-point raw value and scales it by the control's DecimalPlaces: 1234
    ''' shows as 123.4 with one place and 12.34 with two. Any other place count passes the integer
    ''' through unchanged. The scaled value is then clamped the same way as in SetNumUpDwnValue.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Dim msgvar As Integer

        Try

            Dim fValue As Double

            fValue = val

            Select Case numUpDown.DecimalPlaces
                Case 1
                    fValue = (fValue / 10)
                Case 2
                    fValue = (fValue / 100)
            End Select

            If fValue > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf fValue < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                numUpDown.Value = fValue
            End If


        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

#Region "Set Combo Box Index To Value"

    ''' <summary>
    ''' Clamps the index to the last item. An unsigned index is never below 0, so the second branch
    ''' never applies here. With an empty list, Count - 1 is -1, so any index clears the selection.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)
        Dim msgvar As Integer

        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A negative index selects item 0 and an index past the end selects the last item. On an empty
    ''' list, a non-negative index sets -1 and clears the selection.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Dim msgvar As Integer

        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

#End Region

#Region "User Configuration"

    ''' <summary>
    ''' Turns two 16-bit words into a 12-digit string of four three-digit octets with no separators,
    ''' taking the low byte of each word before its high byte. For IpVal1 = 258 (0x0102) and IpVal2
    ''' = 0, the result is 002001000000. Returns an empty string if formatting fails.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String

        Dim res As String
        Dim fnststr As String

        Dim msgvar As Integer

        Try

            fnststr = ""
            fnststr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, _
                                    IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)

            res = fnststr

        Catch ex As Exception
            msgvar = False
            If msgvar = True Then
                MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            res = ""

        End Try

        Return res

    End Function


#End Region


End Class
End Namespace
