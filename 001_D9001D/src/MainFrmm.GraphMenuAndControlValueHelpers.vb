Imports System.Threading
Imports System.Diagnostics

Imports System.IO
Imports AxWMPLib

Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    '*************************************************************************************
    '*
    '*      SetScale_THD_Graph
    '
    '*************************************************************************************
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)

        ' ScaleIx is used directly as the axis maximum. Grid lines fall every 5 up to 40 and every
        ' 10 above that, so both 40 and 80 give eight lines.
        THDChart.ChartAreas(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      @HandleRequest
    '
    '*************************************************************************************
    Private Sub HandleRequest()

        ' Runs the single request queued by a UI handler, which sets RequestType before raising
        ' RequestPending. Each branch clears FastRqstRspns, performs its device or file action,
        ' then clears RequestPending so a new request can be queued.
        Select Case RequestType

            Case 0
                MBVariable.FastRqstRspns = False
                ' The channel combo box was disabled when this request was queued. It is enabled
                ' again only after the write, so a second channel change cannot be queued while
                ' one is pending.
                ChngHarmChn()                       ' Change Channel
                RequestPending = False              ' Clear Flags for Polling 
                PollingTimer.Start()                '
                BtnHarmChn_Enbl(True)               ' Enable Gui

            Case 1                                  ' Screen Change
                MBVariable.FastRqstRspns = False
                ' The password is asked for only while protection is on and config mode has not
                ' yet been granted. Once CheckPassWord succeeds, CnfgModeEnable stays true and
                ' later page changes go straight through.
                If PassPrtctEnbl And (Not CnfgModeEnable) Then          ' Check Password set Inactive by User
                    If CheckPassWord() = True Then                      ' Check Password
                        SlctMainTab(MainTabIx)                          ' Go to Selected Page
                    Else
                        SlctMainTab(0)                                  ' Go to Home Tab
                    End If
                Else
                    SlctMainTab(MainTabIx)                              '  Go to Selected Page
                End If
                RequestPending = False                                  ' Clear Flags for Polling 

            Case 2                                                      ' In Menu Read from Device 
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 3                                                      ' In Menu Read from File 
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 4                                                      ' In Menu Write to device  
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 5                                                      ' In Menu Write to File
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 6
                MBVariable.FastRqstRspns = False
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 7
                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 8
                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 9
                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()                                    ' Clear Flags for Polling 

            Case 10
                MBVariable.FastRqstRspns = False
                ' Unlike most branches, this one does not restart PollingTimer.
                SetDeviceBootMode()
                RequestPending = False

            Case 11
                MBVariable.FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 12
                MBVariable.FastRqstRspns = False
                SendSimulateButton(MBVariable.SimButton)                       ' Simulate Botton
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 13
                MBVariable.FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 14                                                            ' In Menu Read from Device 
                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 15
                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 16
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 17
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()                                           ' Clear Flags for Polling 

            Case 18                                                            ' Set Engine Run Hours
                MBVariable.FastRqstRspns = False
                SetEngineRunHours()
                RequestPending = False
                PollingTimer.Start()                                            ' Clear Flags for Polling 

        End Select

    End Sub
    '*************************************************************************************
    '*
    '*      CheckPassWord  
    ' - Check if the User Password match to the Devices Password
    ' - If match goes to the Configuration Tabs
    ' - Else goes to the Home Mode


    '*************************************************************************************
    Private Function CheckPassWord() As Boolean

        ' Shows the password dialog modally and blocks until it closes. On success, config mode is
        ' granted and stays granted until a password menu action or a failed check clears it.
        Dim PassOkFlag As Boolean = False

        passForm.ShowDialog()
        If passForm.GetSetPassMatch Then                                        ' Pass Form Request a Password Check 
            ' No case in SlctMainTab matches 1, so this call only clears LcdRdDataEnb. The caller
            ' selects the requested page afterwards.
            SlctMainTab(1)                                                      ' Show the First Configuration Tab if Password Is OK
            CnfgModeEnable = True
            PassOkFlag = True
        Else                                                                    ' If Password Is NOT Ok then Set Tab in HOME (0)
            SlctMainTab(0)
            CnfgModeEnable = False
            PassOkFlag = False
        End If
        Return (PassOkFlag)

    End Function

    '*************************************************************************************
    '*
    '*      SlctMainTab
    '       Set the izible Tab of the Application
    '   tab 0 = All View Mode.
    '*************************************************************************************
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' Live LCD reads stop on every page change and resume only when the monitoring view opens
        ' on its first page. A tab value with no matching case leaves reads stopped and the panels
        ' unchanged.
        LcdRdDataEnb = False                                            ' On start timer 1000ms LCD is clr

        ' Codes are 0 for the monitoring view and 10 to 90, in steps of 10, for the configuration
        ' panels. Only configuration codes update MainTabIx, so after returning to 0 it still
        ' holds the last configuration page. Every handled code is saved to My.Settings.MainTabPg.
        Select Case tab
            Case 0 '(All View)                                          ' Just for start up to enable timer
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = tab

                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True
                End If

            Case 10  '(Device Configuration Tab)                       ' Device Configuration  Tab
                TbCntrl_AllViewScd.Visible = False
                ' Every panel is hidden first, including the monitoring view, and then exactly one
                ' is shown. All configuration panels share main tab page 1.
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 20  '(Generators Tab)                                  ' Generators  Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 30  '(Mains Tab)                                        ' Mains Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 40  '(Engine Tab)                                       ' Engine  Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 50  '(Scada Tab)   
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 60  '(Digital Input Tab)
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab


            Case 70  '(Digital Output  Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab


            Case 80  '(Communications  Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

            Case 90  '(Synchronization $ Scheduler  Tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_Synchronization.Visible = True
                TbCntrl_Synchronization.Show()
                TbCntrl_Synchronization.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

        End Select

    End Sub

    '*************************************************************************************
    '*
    '*      AllConfgTbPgFillDock
    '*************************************************************************************
    Private Sub AllConfgTbPgFillDock()

        ' All panels fill the same area, stacked on top of one another, and visibility alone
        ' decides which one shows.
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

    '************************************************************************
    '*
    '*      AllConfgTbPgUnVisible set invisible the configuration tabs
    '*
    '************************************************************************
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

    '************************************************************************
    '*
    '*      AllConfgTbPgEnbDis enable / disable the configuration tabs
    '*
    '************************************************************************
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)

        ' The monitoring view is not in this list, so it stays usable while the configuration
        ' panels are disabled.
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

    '*************************************************************************************
    '*
    '*      ChngHarmChn change the MB Harmonic Channel of the Harmonic Graph 
    '       Write the Selected Harmonic Channel to the Device
    '*************************************************************************************
    Private Sub ChngHarmChn()

        ' Data and address go into shared fields before the single-register write. The channel
        ' index is written to register 0x2002.
        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = &H2002            ' Harmonic Channel Register
        MBVariable.Glb_WriteSingleRegister()
        ' The selection handler cleared HarmChnChck when it queued the change; it is set again
        ' once the write call returns.
        HarmChnChck = True
    End Sub

    '*************************************************************************************
    '*
    '*     BtnHarmChn_Enbl Enable/Disabe the  ComboBx of the Harmonic Channel selection
    '*
    '*************************************************************************************
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl = True Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub

    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        ' Index changes made while AllEvntEnb is false do not queue a device write.
        If MBVariable.AllEvntEnb Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected. That case, and any index past
            ' HarmChnIxMax, is clamped into 0..HarmChnIxMax.
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If
            HarmChnChck = False
            ' RequestType is set before RequestPending is raised, so the handler never sees a
            ' pending flag with a stale type. The combo box stays disabled until HandleRequest
            ' re-enables it.
            RequestType = 0                                ' Change Harmonic Channel for Harmonic Scope
            RequestPending = True
            MBVariable.FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      Btn_Scope_Graph_Scl_Up_Click Increase Scale by One Step and change Graph
    '
    '*************************************************************************************
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        ' Keeps the scope scale index at 5 or below: 4 steps up to 5, and 5 stays put.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If


    End Sub

    '*************************************************************************************
    '*
    '*      Btn_Scope_Graph_Scl_Dwn_Click Decrease Scale by One Step and change Graph
    '
    '*************************************************************************************
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        ' Keeps the index at 1 or above; index 0 would make the axis range 0 to 0.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx

        End If

    End Sub

    '*************************************************************************************
    '*
    '*      @SetScale_Scope_Graph change the Scope Chart scaling 
    '
    '*************************************************************************************
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ' Each scale step adds 1024 counts on either side of zero, so index 3 gives -3072 to 3072.
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * (-1024)

    End Sub    ' SetScale_Scope_Graph

    '*************************************************************************************
    '*
    '*      ExitToolStripMenuItem_Click user want to Exit Application
    '*
    '*************************************************************************************
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' AllLoopEnable is cleared before the form is disposed, so any loop that checks it can
        ' stop before touching disposed controls.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()

    End Sub

    '*************************************************************************************
    '*
    '*      AboutToolStripMenuItem_Click Show the about window
    '*
    '*************************************************************************************
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    '*************************************************************************************
    '*
    '*      Show the Connection Frame and Initialize The Connection to the Device.
    '*
    '*************************************************************************************
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True

        ' ScadaStart runs only when already connected and not scanning; otherwise the frame is
        ' just shown.
        If MBVariable.ConnectStatus And (Not ScanModeActive) Then
            ScadaStart()                                                 ' Initialize The Connection to the Device.
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      DisableTlStrpMnItm_Click Disable Passwd Req for Go Config Mode
    '*      Disable Password Protection '
    '*************************************************************************************
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        ' Acts only while protection is on, that is, while this item is unchecked. A correct
        ' password also grants config mode at once; a wrong one keeps protection on and drops
        ' config mode. Only a successful change is saved to settings.
        If DisableTlStrpMnItm.Checked = False Then                                  ' If only Disable Req
            passForm.ShowDialog()                                                   ' Request the Pass
            If passForm.GetSetPassMatch Then                                        ' Pass Form Request a Password Check 
                PassPrtctEnbl = False                                               ' Success Disable Pass 
                DisableTlStrpMnItm.Checked = True                                   ' Immediately the user will switch to config mode 
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = False
            Else
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      EnableTlStrpMnItm_Click Enable Password protection for Config Mode
    '*      Enable Password Protection '
    '*************************************************************************************
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click

        ' Acts only while protection is off. Success also leaves config mode, so the next page
        ' change asks for the password again. Failure keeps protection off.
        If EnableTlStrpMnItm.Checked = False Then                                   ' If only Enable Req
            passForm.ShowDialog()                                                   ' Request the Pass
            If passForm.GetSetPassMatch Then                                        ' Pass Form Request a Password Check 
                PassPrtctEnbl = True                                                ' Success Enable Pass 
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = True
            Else
                PassPrtctEnbl = False
            End If
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      RdBtn_Cnfg_MdPcTm_CheckedChanged  PC Time selected, lock the user pickers
    '*
    '*************************************************************************************
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged

        ' Each radio handler acts only for the button that became checked. The one being unchecked
        ' does nothing, so the pickers change once per switch.
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      RdBtn_Cnfg_MdUsrTm_CheckedChanged  User Time selected, unlock the user pickers
    '*
    '*************************************************************************************
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged

        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If

    End Sub

    '*******************************************************************************
    ' Clamp value to the nearest FrmtVal 
    ' Then take the nearest point value from above calculation 
    '********************************************************************************
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        ' Rounds Val toward zero to a whole multiple of FrmtVal. When FrmtVal is below 1, both
        ' values are first scaled by 10 to the power DigAftrPnt so the remainder can be taken on
        ' integers. Example: Val 12.37, FrmtVal 0.05 and DigAftrPnt 2 give 1237 and 5, remainder
        ' 2, result 12.35.
        Dim ValInt As Integer                                               ' Val to Integer
        Dim FrmtValInt As Integer
        Dim ValRmdr As Integer
        Dim Point As Integer = 1                                           ' Default Scale No Decimal Point

        Dim ClmpdDec As Decimal

        ' For FrmtVal of 1 or more the scale stays 1, so any fraction of Val is lost at the
        ' integer conversion. Val 23 with FrmtVal 5 gives 20.
        If FrmtVal < 1 Then
            Point = 10 ^ DigAftrPnt
        End If

        ' Converting Decimal to Integer rounds to nearest, with ties to even, rather than
        ' truncating. So 12.375 at two digits becomes 1238 before the remainder is taken.
        ValInt = (Val * Point)
        FrmtValInt = (FrmtVal * Point)
        ' FrmtVal must still be nonzero after scaling. A zero step, or a step too small for
        ' DigAftrPnt (0.001 with two digits), gives 0 here and the Mod throws
        ' DivideByZeroException. A negative Val keeps its sign through Mod, so -23 with step 5
        ' gives -20.
        ValRmdr = ValInt Mod FrmtValInt
        ClmpdDec = (ValInt - ValRmdr) / Point

        Return ClmpdDec
    End Function

    '*************************************************************************************
    '*
    '*      SetDeviceTime()
    ' According the radio button  Options 
    ' a) Set the Date Time from PC 
    ' b) Set the Date Time  from User from DateTimePicker 
    '*************************************************************************************
    Private Sub SetDeviceTime()

        Dim TempReg(6) As UShort                    ' Temp Register for Ethernet 
        Dim MBRsltVar As Byte

        ' Any exception ends the method with nothing written and its message shown. This includes
        ' a year before 2000, which does not fit a UShort.
        Try
            ' First Arrange the data to be in correct index 
            ' Then Write the Registers 
            ' Requestedday values (0 - 6) are Sunday - Saturday respectively
            If RdBtn_Cnfg_MdPcTm.Checked Then
                ' Register layout: year minus 2000, month, day, day of week, hour, minute, second.
                ' DayOfWeek converts as Sunday 0 through Saturday 6, matching the order noted
                ' above.
                Dim TmNow As DateTime = Now
                TempReg(0) = TmNow.Year - 2000
                TempReg(1) = TmNow.Month
                TempReg(2) = TmNow.Day
                TempReg(3) = TmNow.DayOfWeek
                TempReg(4) = TmNow.Hour
                TempReg(5) = TmNow.Minute
                TempReg(6) = TmNow.Second
            Else
                ' The date fields come from the date picker and the time fields from the separate
                ' time picker. Only the matching part of each picker is used.
                TempReg(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                TempReg(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                TempReg(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                TempReg(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                TempReg(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                TempReg(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                TempReg(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If

            MBRsltVar = 0
            ' The block write happens only when the unlock call returns exactly 1. Any other
            ' unlock or write result shows a message.
            MBRsltVar = UnLockDevCnfgRdPassWord()

            If MBRsltVar = &H1 Then
                For x = 0 To 6
                    MBVariable.MBWrRegBuf(x) = TempReg(x)
                Next

                MBVariable.MBDtAddrVar = &H1400                     ' Date Addr To Be Written
                ' Seven words in one block matches the seven TempReg entries, so a layout change
                ' must update both. The buffer, address and counts must all be set before
                ' Glb_WriteMultiRegister is called.
                MBVariable.MBWordOfBlckVar = 7                      ' Num of registers to write
                MBVariable.MBNumOfBlckVar = 1                       ' Num of block to Perform 

                MBRsltVar = MBVariable.Glb_WriteMultiRegister()     '  Write the 7 Words (Ethernet)
            End If
            If MBRsltVar <> &H1 Then MessageBox.Show("Device time not set.")

        Catch ex As Exception
            MessageBox.Show("Device time not set: " & ex.Message)
        End Try

    End Sub

    '*************************************************************************************
    '*
    '*      Btn__Cnfg_Mdl_TimeAdj_Click
    '* Set Device Time
    '*
    '*************************************************************************************
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If MBVariable.AllEvntEnb Then
            RequestType = 9                                        ' Set Device Date Time
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If

    End Sub

    '*************************************************************************************
    '*
    '*      RdIpTxtBx Read IPv4 data from a Text Box of At Command
    '*
    '*************************************************************************************
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim Ip As Integer = 0
        Dim RetTxt As String

        ' Expects the fixed-width form ddd.ddd.ddd.ddd, reading three characters each from
        ' positions 1, 5, 9 and 13. Non-numeric text makes CInt throw, and this function does not
        ' catch it. IpBuf must hold at least four elements.
        Ip = CInt(Mid$(FncStr, 1, 3))
        ' Octets above 255 are capped, so "300" becomes 255.
        If Ip > 255 Then
            Ip = 255
        End If
        IpBuf(0) = Ip

        Ip = CInt(Mid$(FncStr, 5, 3))
        If Ip > 255 Then
            Ip = 255
        End If
        IpBuf(1) = Ip

        Ip = CInt(Mid$(FncStr, 9, 3))
        If Ip > 255 Then
            Ip = 255
        End If
        IpBuf(2) = Ip

        Ip = CInt(Mid$(FncStr, 13, 3))
        If Ip > 255 Then
            Ip = 255
        End If
        IpBuf(3) = Ip

        RetTxt = ""
        For x = 0 To 3
            ' Each octet is zero-padded to three digits, giving the same fixed width the parser
            ' expects.
            RetTxt = RetTxt & String.Format("{0:000}", IpBuf(x))   'convert ip to String
            If x < 3 Then
                RetTxt = RetTxt & "."
            End If
        Next

        Return (RetTxt)

    End Function

    '*************************************************************************************
    '*
    '*      SetNumUpDwnValue  Set the Value of the Control 
    '* Byte
    '
    '*************************************************************************************
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        Try
            ' Clamps into the control's range before assigning, because NumericUpDown.Value throws
            ' ArgumentOutOfRangeException outside Minimum..Maximum. Any other failure is swallowed
            ' and leaves the control unchanged.
            If (val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = (val)                                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    ' SetNumUpDwnValue  


    '*************************************************************************************
    '*
    '*      SetNumUpDwnValue  Set the Value of the Control 
    '* Integer (8bit -16bit )
    '*************************************************************************************
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        Try
            If (val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = (val)                                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    ' SetNumUpDwnValue  
    '*************************************************************************************
    '*
    '*      SetNumUpDwnValue  Set the Value of the Control 
    '* UShort
    '*************************************************************************************
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)

        Try
            If (val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = (val)                                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    '

    '*************************************************************************************
    '*
    '*      SetNumUpDwnValue  Set the Value of the Control 
    '* Decimal
    '*************************************************************************************
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Try
            If (val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = (val)                                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    ' SetNumUpDwnValue


    '*************************************************************************************
    '*
    '*      SetNumUpDwnValuePoints(
    '*************************************************************************************
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Dim iValue As Double

        Try
            If val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                iValue = Convert.ToDouble(numUpDown.Maximum)
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                iValue = Convert.ToDouble(numUpDown.Minimum)
                numUpDown.Value = numUpDown.Minimum
            Else
                ' val is the raw device integer, and DecimalPlaces sets the divisor: 1234 shows as
                ' 1234, 123.4 or 12.34 for 0, 1 or 2 places. Any other DecimalPlaces value leaves
                ' the control unchanged.
                iValue = Convert.ToDouble(val)
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = CDec(iValue)
                    Case 1
                        numUpDown.Value = CDec(iValue / 10)
                    Case 2
                        numUpDown.Value = CDec(iValue / 100)
                End Select
            End If
        Catch ex As Exception
        End Try

    End Sub    ' SetNumUpDwnValuePoints

    '*************************************************************************************
    '*
    '*      SetCmbBxIndex 
    '*************************************************************************************
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)

        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    ' SetCmbBxIndex

    '*************************************************************************************
    '*
    '*      SetCmbBxIndex  Set the Combo Box Index according to device value
    '
    '*************************************************************************************
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)

        Try
            ' An index past the last item selects the last one. On an empty combo box that index
            ' is -1, which clears the selection.
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix                          ' Check the limits as per device 
            End If

        Catch ex As Exception
        End Try

    End Sub    ' SetCmbBxIndex

    '*************************************************************************************
    '*
    '*      CnvrtIpIntToStr() 
    ' Convert An Ip Decimal Value of 2 Words to 
    ' String
    '*************************************************************************************
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String

        Dim RetSt, FncSt As String

        Try
            FncSt = ""                                                          '
            ' Each word holds two octets, low byte first. The result is twelve digits with no
            ' separators, three per octet; a word of 0x0201 contributes "001002".
            RetSt = String.Format("{0:000}{1:000}{2:000}{3:000}", (IpVal1 And 255), (IpVal1 >> 8) And 255, IpVal2 And 255, (IpVal2 >> 8) And 255)
            Return (RetSt)

        Catch ex As Exception
            Return ("")
        End Try
    End Function ' CnvrtIpIntToStr 


    '*************************************************************************************
    '*
    '*      CnvrtMacIntToStr() Convert MAC  (6 Bytes value of 3 Words) to 
    ' String
    '*************************************************************************************
    Private Function CnvrtMacIntToStr(ByVal Word1 As UShort, ByVal Word2 As UShort, ByVal Word3 As UShort) As String

        Dim retstr As String

        Try
            ' Bytes are taken low byte first within each word, and {0:x} does not pad, so 0x0A
            ' shows as "a". A word of 0x1A0B gives "b-1a".
            retstr = String.Format("{0:x}-{1:x}-{2:x}-{3:x}-{4:x}-{5:x}", (Word1 And 255),
                                   (Word1 >> 8) And 255, (Word2 And 255), (Word2 >> 8) And 255,
                                      (Word3 And 255), (Word3 >> 8) And 255)


            Return (retstr)

        Catch ex As Exception
            Return ("")
        End Try

    End Function ' CnvrtMacIntToStr 

End Class


End Namespace
