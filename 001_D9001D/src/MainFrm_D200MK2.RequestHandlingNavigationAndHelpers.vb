' Carries out queued device requests and drives the form's navigation between the live view and
' the configuration tab controls. Event handlers queue work by setting RequestType, RequestPending
' and MBVariable.FastRqstRspns, and HandleRequest then runs the matching operation and clears that
' state again. SlctMainTab hides every configuration panel and shows one, keeping MainTabIx and
' My.Settings.MainTabPg in step. Password prompts gate configuration mode through PassPrtctEnbl
' and CnfgModeEnable. The rest are small helpers that clamp values into NumericUpDown and ComboBox
' controls, scale the scope chart, write the device clock, and format IP addresses and time words
' as text.
Option Strict On

Imports System
Imports System.Security.Permissions
Imports System.Threading.Timer
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D

Imports WMPLib
Imports DKWMP
Imports AquaGaugeInst

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

#Region "App Developer defined Subroutines and Functions"
    '-----------------------------------------------------
    Private Sub HandleRequest()
        ' Dispatches the request queued by an event handler, for example 0 from the harmonic
        ' channel combo box and 9 from the time adjust button. Every case clears
        ' MBVariable.FastRqstRspns before running its operation and clears RequestPending
        ' afterwards. Any RequestType outside 0 to 17 matches no case, so RequestPending and
        ' FastRqstRspns keep their values.
        Select Case RequestType
            Case 0
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                ChngHarmChn()
                ' The request is cleared and polling restarted only after the register write in
                ' ChngHarmChn has returned.
                RequestPending = False
                PollingTimer.Start()
                ' Re-enables the combo box that CmbBx_HarmChnIx_SelectedIndexChanged disabled when
                ' it queued this request, so the user can pick another channel.
                BtnHarmChn_Enbl(True)
                '---------
            Case 1
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                If PassPrtctEnbl And Not CnfgModeEnable Then
                    '--Check WORD
                    If CheckPassWord() Then
                        ' CheckPassWord has already set CnfgModeEnable and called SlctMainTab
                        ' itself; this call then moves to the configuration page remembered in
                        ' MainTabIx.
                        SlctMainTab(MainTabIx)
                    Else
                        ' A wrong password sends the user back to the view panel (tab 0).
                        SlctMainTab(0)
                    End If
                Else
                    ' With protection off, or configuration mode already unlocked, the stored page
                    ' is opened without a prompt.
                    SlctMainTab(MainTabIx)
                End If
                ' Unlike most cases, this case does not restart PollingTimer.
                RequestPending = False
                '---------
            Case 2
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 3
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case 4
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 5
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 6
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()

            Case 7
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                EventRead()
                RequestPending = False
                PollingTimer.Start()

            Case 8
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 9
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            ' Only case 0 and case 10 call the operation without restarting PollingTimer
            ' afterwards, apart from case 1.
            Case 10
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                SetDeviceBootMode()
                ' No PollingTimer.Start() follows here, so polling stays stopped after the boot
                ' mode request.
                RequestPending = False
                '-------

            Case 11
                '---------
                MBVariable.FastRqstRspns = False
                ' Opens the connection form, and OpenConnectionFrame may also restart the SCADA
                ' loop; polling is restarted afterwards.
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case 12
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case 13
                '---------
                MBVariable.FastRqstRspns = False
                '---------
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case 14
                '---------
                MBVariable.FastRqstRspns = False
                '-------
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case 15
                '---------
                MBVariable.FastRqstRspns = False
                '-------
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case 16
                '---------
                MBVariable.FastRqstRspns = False
                '-------
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case 17
                '---------
                MBVariable.FastRqstRspns = False
                '-------
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select
    End Sub
    '-----------------------------------------------------
    Private Function CheckPassWord() As Boolean
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim ChkRes As Boolean
        '--
        '-- Code
        '--
        ChkRes = False
        '-------------
        passForm.ShowDialog()
        '-------------
        If passForm.GetSetPassMatch Then
            ' SlctMainTab has no case for 1, so this call only clears LcdRdDataEnb; the caller
            ' then selects the real page.
            SlctMainTab(1)
            CnfgModeEnable = True
            ChkRes = True
        Else
            SlctMainTab(0)
            ' A failed or cancelled password prompt leaves configuration mode locked and the
            ' result False.
            CnfgModeEnable = False
            ChkRes = False
        End If
        '-------------
        CheckPassWord = ChkRes
        '-----------------------------------------------------
    End Function
    '-----------------------------------------------------
#End Region

#Region "Select Tabs Function Call's,Main Control Logic"
    '-----------------------------------------------------
    Private Sub SlctMainTab(ByVal tab As Integer)
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--

        LcdRdDataEnb = False
        ' Clears LcdRdDataEnb on every call and switches panels by code: 0 is the live view, and
        ' 10, 20 and so on up to 80 each show one configuration tab control. Any other code,
        ' including the 1 passed by CheckPassWord, only clears that flag.
        Select Case tab
            '-------------
            Case 0
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                AllConfgTbPgUnVisible()
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = True
                ' AllConfgTbPgUnVisible also hides TbCntrl_AllViewScd, so the view must be made
                ' visible after that call and not before it.
                TbCntrl_AllViewScd.Show()
                '-----------------------------------
                TrVw_MainScd.Select()

                ' Case 0 stores 0 in the settings but leaves MainTabIx alone, so the last
                ' configuration page is still known when the user comes back.
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0

                ' LCD data reading is turned back on only when the view's first page is the one
                ' selected.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True
                End If


            ' Each configuration case follows the same order: hide everything, show its own tab
            ' control, focus the configuration tree, switch TbCntrl1_Main to page 1 and store its
            ' code.
            Case 10
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                ' Hides every panel first, so exactly one configuration tab control is visible
                ' afterwards.
                AllConfgTbPgUnVisible()
                '-----------------------------------
                ' Main Contrl Panel enable & Visible ON / Main Cnfg Data visibility ON
                '-----------------------------------
                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                '-----------------------------------
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()

                ' All configuration codes share page 1 of the main tab control; they differ only
                ' in which tab control is visible on it.
                TbCntrl1_Main.SelectTab(1)
                ' MainTabIx is reused by HandleRequest case 1 to return to this page after a
                ' password check, and the setting saves it between runs.
                MainTabIx = 10
                My.Settings.MainTabPg = 10
            Case 20
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                '-----------------------------------


                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                '-----------------------------------
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                '

                MainTabIx = 20
                My.Settings.MainTabPg = 20
            Case 30
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                '-----------------------------------


                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                '-----------------------------------            
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)

                MainTabIx = 30
                My.Settings.MainTabPg = 30

            Case 40
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                '-----------------------------------


                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                '-----------------------------------
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40
                My.Settings.MainTabPg = 40

            Case 50
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()

                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                '-----------------------------------
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50
                My.Settings.MainTabPg = 50

            Case 60
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                '-----------------------------------


                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                '-----------------------------------
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60
                My.Settings.MainTabPg = 60

            Case 70
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()

                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                '-----------------------------------
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70
                My.Settings.MainTabPg = 70

            Case 80
                '-----------------------------------
                ' Main Cnfg Panel & View Panel visibility OFF
                '-----------------------------------
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                '-----------------------------------

                ' -- Protection VIEW Cnfg Tab VISIBLE
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                '-----------------------------------
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()

                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80
                My.Settings.MainTabPg = 80

                '-----------------------------------
        End Select
        '-----------------------------------
        If (tab = 0) Then
            '-------------------------------------------------------------                 
        End If
        '-----------------------------------
    End Sub
    '-----------------------------------------------------
    Private Sub AllConfgTbPgFillDock()
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        TbCntrl_DevCnfg.Dock = DockStyle.Fill
        ' Docks all nine tab controls to fill their parent, so they sit on top of each other and
        ' visibility alone decides which one shows.
        TbCntrl_GensCnfg.Dock = DockStyle.Fill
        TbCntrl_MainsCnfg.Dock = DockStyle.Fill
        TbCntrl_EngineCnfg.Dock = DockStyle.Fill
        TbCntrl_SndCnfg.Dock = DockStyle.Fill
        TbCntrl_DigINCnfg.Dock = DockStyle.Fill
        TbCntrl_DigOUTCnfg.Dock = DockStyle.Fill
        TbCntrl_CommCnfg.Dock = DockStyle.Fill
        TbCntrl_AllViewScd.Dock = DockStyle.Fill
        '-----------------------------------------------------
    End Sub
    '-----------------------------------------------------
    Private Sub AllConfgTbPgUnVisible()
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        TbCntrl_DevCnfg.Visible = False
        ' Hides the eight configuration tab controls and also the view tab control.
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_MainsCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False
        TbCntrl_AllViewScd.Visible = False
        '-----------------------------------------------------
    End Sub
    '-----------------------------------------------------
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        TbCntrl_DevCnfg.Enabled = sts
        ' Enables or disables only the eight configuration tab controls; the view tab control
        ' TbCntrl_AllViewScd is not touched.
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_MainsCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts
        '-----------------------------------------------------
    End Sub
    '-----------------------------------------------------
#End Region

#Region "--- Change Harmonic Chn Button Call's ---"
    '-----------------------------------------------------
    Private Sub ChngHarmChn()
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        MBVariable.MBRegisterDataVar = CType(HarmChnIx, UInt16)
        ' Writes the selected harmonic channel index as one value to register &H2002. The index
        ' has already been clamped to 0..HarmChnIxMax by the combo box handler, so the UInt16
        ' conversion cannot see a negative value.
        MBVariable.MBDtAddrVar = &H2002S
        '---------
        MBVariable.Glb_WriteSingleRegister()
        ' HarmChnChck is set only after the write call returns; the combo box handler set it False
        ' when it queued the request.
        HarmChnChck = True
        '-----------------------------------------------------  
    End Sub
    '-----------------------------------------------------
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        ' Switches the harmonic channel combo box on or off, so a new channel cannot be chosen
        ' while a change is still queued.
        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs only while MBVariable.AllEvntEnb is set. It clamps the index, queues request 0 and
    ''' locks the combo box until HandleRequest has written the channel.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        If MBVariable.AllEvntEnb Then
            '-----------------------------------------------------
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            '---------
            If HarmChnIx > HarmChnIxMax Then
                ' An index above HarmChnIxMax is pulled down to that maximum.
                HarmChnIx = HarmChnIxMax
            Else
                If HarmChnIx < 0 Then
                    ' SelectedIndex is -1 when nothing is selected, and that becomes channel 0.
                    HarmChnIx = 0
                End If
            End If
            '---------
            HarmChnChck = False
            ' Queues request 0; HandleRequest later calls ChngHarmChn and then re-enables the
            ' combo box.
            RequestType = 0
            RequestPending = True
            MBVariable.FastRqstRspns = True
            ' Disabling here stops a second selection from overwriting HarmChnIx before the queued
            ' write has run.
            BtnHarmChn_Enbl(False)
            '---------
        End If
        '-----------------------------------------------------

    End Sub


    ''' <summary>
    ''' Raises the scope scale index by one, to at most 5: an index of 4 becomes 5, while an index
    ''' of 5 fails the test and stays unchanged. The new index is saved to the user settings.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        If MBVariable.AllEvntEnb Then
            '-----------------
        End If
        '----------
        If (ScopeChrtSclIx <= 4) Then
            ' The index is changed before SetScale_Scope_Graph is called, so the chart and the
            ' saved setting always match.
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Lowers the scope scale index by one, to no less than 1: 2 becomes 1, and 1 stays 1, so the
    ''' axis range can never collapse to zero.
    ''' </summary>
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        '-----------------------------------------------------
        '-- Variables
        '--
        '--
        '-- Code
        '--
        If MBVariable.AllEvntEnb Then
            '-----------------
        End If
        '----------
        If (ScopeChrtSclIx >= 2) Then
            ' The decrement is guarded by the test above, so the index stays within 1..5 together
            ' with the increase handler.
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Sets the Y axis to a symmetric range of ScaleIx times 1024. &amp;H400S is 1024 and
    ''' &amp;HFC00S is the Short literal -1024, so ScaleIx 3 gives a maximum of 3072 and a minimum
    ''' of -3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * &H400S
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * &HFC00S
    End Sub
#End Region

#Region "----- Exit / About Menu Item  -----"
    ''' <summary>
    ''' MBVariable.AllLoopEnable is cleared before the form is disposed and the application exits.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Shows the About form modally.
    ''' </summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Makes the connection form visible. It restarts the SCADA loop only when a connection is
    ''' already open and scan mode is not active.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        '----------
        frmMainConnection.Visible = True
        '----------
        If MBVariable.ConnectStatus And Not ScanModeActive Then
            ScadaStart()
        End If
        '----------    
    End Sub

#End Region

#Region "--- Password Protection Disable Menu ---"
    '-----------------------------------------------------
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        '-----------------------------------------------------
        If Not DisableTlStrpMnItm.Checked Then

            ' Runs only when password protection is not already switched off. It asks for the
            ' password first and changes the protection state only on a match.
            passForm.ShowDialog()

            ' A match turns protection off, swaps the two menu checks, unlocks configuration mode
            ' and saves the choice to the user settings.
            If passForm.GetSetPassMatch Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True ' Limit 2009042300
                My.Settings.UsrSt_PassEnb = False
            Else
                ' On a mismatch, protection is forced on and configuration mode is locked. The
                ' menu checks and the saved setting stay unchanged.
                PassPrtctEnbl = True
                CnfgModeEnable = False ' Limit 2009042300
            End If
        End If
    End Sub

    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Acts only when protection is not already enabled. A matching password turns protection
        ' on, locks configuration mode and saves the choice.
        If Not EnableTlStrpMnItm.Checked Then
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


    '-----------------------------------------
    '-- RADIO BUTTON Time Source Selection --
    '-----------------------------------------
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        ' Choosing PC time disables both pickers, because SetDeviceTime then reads the clock from
        ' Now instead. Only the button that became checked acts, since both handlers fire when the
        ' selection switches.
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Choosing user time enables the date and time pickers that SetDeviceTime reads in this mode.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    '-----------------------------------------------------  
#End Region

#Region "--- Real Time Clock (Year, Month, Date, Week, Hour, Minute, Second)  ---"
    '-----------------------------------------------------
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim Prttnr As Integer
        ' Rounds Val down in magnitude to a whole multiple of FrmtVal. Below 1, FrmtVal is scaled
        ' by 10^DigAftrPnt to work in integers: Val 12.37, FrmtVal 0.05 and DigAftrPnt 2 give 1237
        ' mod 5 = 2, so the result is 1235 / 100 = 12.35.
        Dim ValIt As Integer
        Dim FrmtV As Integer
        Dim Mltp As Integer
        Dim Ret As Decimal
        '--
        '--
        '-- Code
        '
        Mltp = 1
        ' With FrmtVal 1 or more no scaling is used: Val 27 and FrmtVal 5 give 27 - 2 = 25. Mod
        ' keeps the sign of ValIt, so -7 with step 5 gives -5, a cut toward zero.
        If (FrmtVal < 1) Then
            Mltp = CType(10 ^ DigAftrPnt, Integer)
        End If
        ValIt = CType(Val * Mltp, Integer)
        ' If FrmtVal scales to 0, the Mod below divides by zero and throws an exception.
        FrmtV = CType(FrmtVal * Mltp, Integer)
        '-------
        Prttnr = ValIt Mod FrmtV
        '
        Ret = CType((ValIt - Prttnr) / Mltp, Decimal)
        '
        Return Ret
        '-----------------------------------------------------
    End Function

    ''' <summary>
    ''' Builds seven words in this order: year minus 2000, month, day, day of week (.NET DayOfWeek,
    ''' Sunday = 0), hour, minute and second. It sends them as one block only after
    ''' UnLockDevCnfgRdPassWord has reported success.
    ''' </summary>
    Private Sub SetDeviceTime()
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim DeviceTimeBuff As UInt16()
        ' ReadSts holds first the unlock result and then the result of the multi-register write;
        ' only 1 counts as success in both.
        Dim ReadSts As Byte
        Dim Cntr2 As Integer
        '--
        '--
        '-- Code
        '--
        Try
            '-- Allocate Data Buffer array
            '--
            DeviceTimeBuff = New UInt16(6) {}

            '---------------------------
            '-------------

            If (RdBtn_Cnfg_MdPcTm.Checked) Then
                '-- GET PC Date and Time
                '-------------
                Dim TmNow As DateTime = Now
                ' TmNow is read once, so all seven fields come from the same moment and cannot
                ' tear across a second or minute change.
                DeviceTimeBuff(0) = CType(TmNow.Year - 2000, UInt16)
                DeviceTimeBuff(1) = CType(TmNow.Month, UInt16)
                DeviceTimeBuff(2) = CType(TmNow.Day, UInt16)
                DeviceTimeBuff(3) = CType((TmNow.DayOfWeek), UInt16) ' Limit 2010311300
                '-------------
                DeviceTimeBuff(4) = CType(TmNow.Hour, UInt16)
                DeviceTimeBuff(5) = CType(TmNow.Minute, UInt16)
                DeviceTimeBuff(6) = CType(TmNow.Second, UInt16)
                '-------------
            Else
                '-- GET user defined Date and Time
                '-------------
                DeviceTimeBuff(0) = CType(DtTmPckr_Cnfg_MdDate.Value.Year - 2000, UInt16)
                DeviceTimeBuff(1) = CType(DtTmPckr_Cnfg_MdDate.Value.Month, UInt16)
                DeviceTimeBuff(2) = CType(DtTmPckr_Cnfg_MdDate.Value.Day, UInt16)
                ' In user mode the date fields come from the date picker and the time fields from
                ' the separate time picker.
                DeviceTimeBuff(3) = CType((DtTmPckr_Cnfg_MdDate.Value.DayOfWeek), UInt16)

                ' Limit 2010311300
                '-------------
                DeviceTimeBuff(4) = CType(DtTmPckr_Cnfg_MdTime.Value.Hour, UInt16)
                DeviceTimeBuff(5) = CType(DtTmPckr_Cnfg_MdTime.Value.Minute, UInt16)
                DeviceTimeBuff(6) = CType(DtTmPckr_Cnfg_MdTime.Value.Second, UInt16)
                '-------------
            End If
            '-------------

            ReadSts = 0
            '
            ReadSts = UnLockDevCnfgRdPassWord()
            '
            If ReadSts = 1 Then
                '
                Cntr2 = 0
                '
                While (Cntr2 <= 6)
                    ' Reached only when UnLockDevCnfgRdPassWord returned 1. Otherwise nothing is
                    ' written and the failure is shown below.
                    MBVariable.MBWrRegBuf(Cntr2) = DeviceTimeBuff(Cntr2)
                    Cntr2 += 1
                End While
                '---------
                MBVariable.MBDtAddrVar = &H1400S
                ' The write covers one block of seven words starting at register &H1400, matching
                ' the seven buffer entries copied above.
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1
                '---------
                ReadSts = MBVariable.Glb_WriteMultiRegister()
                '--
            End If
            ' The message appears both when the unlock fails and when the register write does not
            ' return 1.
            If ReadSts <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            '--
        Catch ex As Exception
            ' An example is a year before 2000 overflowing the UInt16 conversion.
            MsgBox("SetDeviceTime() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Queues request 9 only while MBVariable.AllEvntEnb is set; HandleRequest then calls
    ''' SetDeviceTime.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        '----------    
        If MBVariable.AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
        '----------
    End Sub
#End Region

#Region "--- Subroutine & Function ---"
    '-----------------------------------------------------
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf As Byte()) As String
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim Msg As String
        Dim ut As Integer
        Dim Num As Integer
        '--
        '--
        '-- Code
        '--
        Num = 0
        ' CInt throws on text that is not a number. A negative value passes the cap but fails the
        ' Byte conversion with an overflow; neither case is caught here.
        Num = CInt(Mid(FncStr, 1, 3))
        ' Each octet above 255 is capped at 255, so "300" is stored as 255.
        If (Num > 255) Then Num = 255
        IpBuf(0) = CType(Num, Byte)
        '
        Num = CInt(Mid(FncStr, 5, 3))
        If (Num > 255) Then Num = 255
        IpBuf(1) = CType(Num, Byte)
        '
        Num = CInt(Mid(FncStr, 9, 3))
        If (Num > 255) Then Num = 255
        IpBuf(2) = CType(Num, Byte)
        '
        Num = CInt(Mid(FncStr, 13, 3))
        If (Num > 255) Then Num = 255
        IpBuf(3) = CType(Num, Byte)
        '--
        Msg = ""
        ' Rebuilds the text from the stored bytes, so a capped octet shows as 255 in the returned
        ' string.
        ut = 0
        While (ut <= 3)
            ' The {0:000} format pads every octet to three digits, keeping the fixed positions
            ' that the parsing above expects.
            Msg += String.Format("{0:000}", IpBuf(ut))
            If (ut < 3) Then
                Msg += "."
            End If
            ut += 1
        End While
        '--
        RdIpTxtBx = Msg
        '-----------------------------------------------------
    End Function

    ''' <summary>
    ''' Clamps val into the control's Minimum..Maximum before assigning it, so setting Value never
    ''' goes out of range: with limits 0..100, 250 gives 100. Any exception raised here stops inside
    ''' this method.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            '-- 
            If val > NumUpDwn.Maximum Then
                ' Compared as Decimal against the control's limits, so the Byte value needs no
                ' cast.
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Integer overload with the same clamping; a negative value below Minimum becomes Minimum, so
    ''' -5 with a 0..100 range gives 0.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            '-- 
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = CType(val, Decimal)
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' UInt16 overload with the same clamping into Minimum..Maximum.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            '-- 
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Decimal overload; the value is clamped but not rounded to the control's DecimalPlaces.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            '-- 
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If val < NumUpDwn.Minimum Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    '-----------------------
    '-- Set NumUpDwn Value Point Two(2) Decimal
    '--
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        ' val is a scaled integer that is divided by 10^DecimalPlaces: with 2 decimal places, 1234
        ' stands for 12.34. That scaled value is clamped against the control's limits, so with a
        ' maximum of 10 the control is set to 10.
        Dim ValD As Double
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            '-- 
            If val / 10 ^ numUpDown.DecimalPlaces > numUpDown.Maximum Then
                ' ValD is filled in every branch, but only the in-range branch below uses it.
                ValD = CType(numUpDown.Maximum, Double)
                numUpDown.Value = numUpDown.Maximum
            Else
                If val / 10 ^ numUpDown.DecimalPlaces < numUpDown.Minimum Then
                    ValD = CType(numUpDown.Minimum, Double)
                    numUpDown.Value = numUpDown.Minimum
                Else
                    ' The in-range value is divided by the power of ten that matches
                    ' DecimalPlaces, so with 1 decimal place 57 becomes 5.7.
                    ValD = CType(val, Double)
                    '-----------
                    Select Case numUpDown.DecimalPlaces
                        ' Only 0, 1 and 2 decimal places are handled. With more decimal places an
                        ' in-range value matches no case and the control keeps its old value.
                        Case 0
                            numUpDown.Value = CType(ValD, Decimal)
                        Case 1
                            numUpDown.Value = CType(ValD / 10.0R, Decimal)
                        Case 2
                            numUpDown.Value = CType(ValD / 100.0R, Decimal)
                    End Select
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Clamps Ix to the last item index: with 5 items, 9 selects index 4. With an empty list, Count
    ''' - 1 is -1, so any Ix sets SelectedIndex to -1, which leaves nothing selected.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            If Ix > CmbBx.Items.Count - 1 Then
                ' A value past the end selects the last item instead of throwing
                ' ArgumentOutOfRangeException.
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            Else
                If Ix < 0 Then
                    CmbBx.SelectedIndex = 0
                Else
                    CmbBx.SelectedIndex = CType(Ix, Integer)
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Integer overload: negative indexes select item 0 and indexes past the end select the last
    ''' item, for example -3 gives 0.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        '----------------------
        '-- Variables
        '--
        '-- Code
        '--
        Try
            '-----------------------
            '-- Check & Set Value
            If Ix > CmbBx.Items.Count - 1 Then
                ' Same upper clamp as the UInt16 overload; an empty list gives -1.
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            Else
                If Ix < 0 Then
                    CmbBx.SelectedIndex = 0
                Else
                    CmbBx.SelectedIndex = Ix
                End If
            End If
            '-----------------------
        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        '-----------------------------------------------------
    End Sub

    ''' <summary>
    ''' Each 16-bit word holds two octets with the low byte first. IpVal1 &amp;HA8C0 and IpVal2
    ''' &amp;H0A01 give 192, 168, 1, 10, written as "192168001010": twelve digits with no
    ''' separators.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim Msg As String
        '--
        '--
        '-- Code
        '--
        Try
            Msg = ""
            ' The masks and shifts split each word into its low and high byte before they are
            ' formatted as three-digit numbers.
            Msg = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                 CType((IpVal1 And &HFFS), Integer), CType(((IpVal1 >> 8) And &HFFS), Integer), _
                                 CType((IpVal2 And &HFFS), Integer), CType(((IpVal2 >> 8) And &HFFS), Integer))
            Return Msg
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
        '-----------------------------------------------------
    End Function

    ''' <summary>
    ''' Formats the first four bytes as twelve zero-padded digits with no dots. An array shorter
    ''' than four bytes returns an empty string instead of throwing.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim Msg As String
        '--
        '--
        '-- Code
        '--
        Try
            Msg = ""
            ' Bytes 10, 0, 0, 1 give "010000000001".
            Msg = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                 IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return Msg
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
        '-----------------------------------------------------
    End Function

    ''' <summary>
    ''' The low byte of the word is shown as the first time field and the high byte as the second,
    ''' after a fixed date prefix: &amp;H1E0C gives 12:30.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        '-----------------------------------------------------
        '-- Variables
        '--
        Dim MsgStr As String
        '--
        '--
        '-- Code
        '--
        Try
            MsgStr = ""
            ' The date part is a literal, so only the time part depends on DtTMVal; values above
            ' 99 in either byte print with more than two digits.
            MsgStr = String.Format("01.01.2001 {0:00}:{1:00}", _
                                 CType((DtTMVal And &HFFS), Integer), (DtTMVal >> 8))
            Return MsgStr
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            ' On any exception the same fixed prefix is returned with 00:00.
            Return "01.01.2001 00:00"
        End Try
        '-----------------------------------------------------
    End Function

    '-----------------------------------------------------
#End Region

End Class
End Namespace
