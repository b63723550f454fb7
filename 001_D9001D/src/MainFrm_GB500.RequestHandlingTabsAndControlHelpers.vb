' Queued device requests are carried out here, the main view and the configuration tab controls
' are switched, and values are converted between device words, text and form controls. Event
' handlers only set RequestType, RequestPending and FastRqstRspns, and HandleRequest later runs
' the matching action. Device writes go through shared MB* fields that must all be filled before
' GLB_WriteSingleRegister or GLB_WriteMultiRegister is called. Tab selection keeps MainTabIx,
' My.Settings.MainTabPg, CnfgModeEnable and LcdRdDataEnb consistent with whichever tab control is
' visible.
Imports System.Net.Sockets
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form

#Region "Request Handle"
    ''' <summary>
    ''' Runs the action queued in RequestType. Each case clears FastRqstRspns, performs its action
    ''' and then clears RequestPending, so the flag stays set until the work is done. Every case
    ''' except 1 and 10 then calls PollingTimer.Start(). A RequestType outside 0 to 17 matches no
    ''' case and leaves both flags unchanged.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            Case 0
                FastRqstRspns = False
                ' Writes the channel index chosen in the combo box, then re-enables the combo box
                ' that the SelectedIndexChanged handler disabled when it queued this request.
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                BtnHarmChn_Enbl(True)


            ' Tab switching does not restart PollingTimer.
            Case 1
                FastRqstRspns = False
                ' The password is asked only when protection is on and config mode is not already
                ' unlocked. CheckPassWord selects tab 1 or 0 itself, and the call after it then
                ' selects the final tab.
                If ((PassPrtctEnbl = True) And (CnfgModeEnable = False)) Then
                    If (CheckPassWord() = True) Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False


            Case 2
                FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()


            Case 3
                FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()


            Case 4
                FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()


            Case 5
                FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()


            Case 6
                FastRqstRspns = False
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()


            Case 7
                FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()


            Case 8
                FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()


            Case 9
                FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()


            ' No PollingTimer.Start() follows here, unlike most other request types.
            Case 10
                FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False


            Case 11
                FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()


            Case 12
                FastRqstRspns = False
                SendSimulateButton(SimButton)
                RequestPending = False
                PollingTimer.Start()


            Case 13
                FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()


            Case 14
                FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()


            Case 15
                FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()


            Case 16
                FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start() ' 'Start stream when device reading is finish


            Case 17
                FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start() ' 'Start stream when device reading is finish

        End Select

    End Sub
#End Region

#Region "Slct Main Tab"
    ''' <summary>
    ''' Shows the password dialog modally and reads the match result once it closes. A match unlocks
    ''' config mode and a mismatch locks it. SlctMainTab(1) matches no case in SlctMainTab, so on
    ''' success it only clears LcdRdDataEnb. Tab 0 is shown on failure.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        Dim FncRetval As Boolean = False
        passForm.ShowDialog()

        If (passForm.GetSetPassMatch = True) Then
            SlctMainTab(1)
            CnfgModeEnable = True
            FncRetval = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            FncRetval = False
        End If
        Return FncRetval
    End Function
    ''' <summary>
    ''' Tab 0 is the view group, and 10, 20, ..., 80 each show one configuration tab control on main
    ''' tab page 1. Any other value matches no case and only clears LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Int32)
        ' Cleared first so LCD data reading stops for every tab except the realtime view group,
        ' which case 0 may turn it back on for.
        LcdRdDataEnb = False
        Select Case tab
            ' MainTabIx is left unchanged here, so the last configuration tab is remembered for
            ' the next unlock. Only the stored setting is reset to 0.
            Case 0
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0
                If (TbCntrl_AllViewScd.SelectedIndex = 0) Then
                    LcdRdDataEnb = True ' Lcd data read only if realtime grouup is selected      
                End If

            ' Every configuration case follows the same order: hide the view control, hide
            ' everything else, show the one target control, then record its code in both MainTabIx
            ' and My.Settings.MainTabPg.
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
        If (tab = 0) Then
        Else

        End If
    End Sub
    ''' <summary>
    ''' Docks all nine tab controls to fill, so whichever one is made visible takes up the whole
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
    ''' Hides all nine tab controls, including the view group, so SlctMainTab can then show exactly
    ''' one of them.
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
    ''' Enables or disables only the eight configuration tab controls. The view group control is not
    ''' touched.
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
#End Region

#Region "Harmonic Channel"
    ''' <summary>
    ''' The write goes through shared fields: the data and the address (8194) must be set before
    ''' GLB_WriteSingleRegister is called. HarmChnChck is set to True afterward, undoing the False
    ''' set when the request was queued.
    ''' </summary>
    Private Sub ChngHarmChn()
        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = 8194
        GLB_WriteSingleRegister()
        HarmChnChck = True
    End Sub
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If (True = enbl) Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Acts only while AllEvntEnb is True, so changes made from code while it is False queue
    ''' nothing.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
        If (True = AllEvntEnb) Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            ' Clamps the index to 0..HarmChnIxMax. For example, SelectedIndex -1 (nothing
            ' selected) becomes 0.
            If (HarmChnIx > HarmChnIxMax) Then
                HarmChnIx = HarmChnIxMax
            ElseIf (HarmChnIx < 0) Then
                HarmChnIx = 0
            End If
            HarmChnChck = False
            ' Queues request type 0 for HandleRequest. The combo box stays disabled until that
            ' request has been handled, so a second change cannot be queued over a pending one.
            RequestType = 0
            RequestPending = True
            FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If
    End Sub
#End Region

#Region "Scope Graph Scale"
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If (True = AllEvntEnb) Then

        End If
        ' The guard allows increments only from 4 or below, so the index tops out at 5.
        If (ScopeChrtSclIx <= 4) Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If (True = AllEvntEnb) Then

        End If
        ' The guard allows decrements only from 2 or above, so the index bottoms out at 1.
        If (ScopeChrtSclIx >= 2) Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    ''' <summary>
    ''' The Y axis is symmetric, with a span of 1024 per scale step. For example, index 3 gives
    ''' -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas.Item(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas.Item(0).AxisY.Minimum = ScaleIx * -1024
    End Sub
#End Region

#Region "File Strip"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' AllLoopEnable is cleared before the form is disposed and the application exits, so loops
        ' that test it can stop.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' Shows the connection frame and calls ScadaStart only when a connection exists and scan mode
    ''' is not active.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True
        If ((ConnectStatus = True) And (ScanModeActive = False)) Then
            ScadaStart()
        End If


    End Sub

#Region "Password Status"
    ''' <summary>
    ''' Runs only when the menu item is not already checked. A correct password turns protection
    ''' off, unlocks config mode, swaps the two check marks and saves the choice. A wrong password
    ''' keeps protection on and config mode locked.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        If (DisableTlStrpMnItm.Checked = False) Then
            passForm.ShowDialog()
            If (passForm.GetSetPassMatch = True) Then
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
    ''' Runs only when the menu item is not already checked. A correct password turns protection on,
    ''' relocks config mode, swaps the check marks and saves the choice.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        If (EnableTlStrpMnItm.Checked = False) Then
            passForm.ShowDialog()
            If (passForm.GetSetPassMatch = True) Then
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

#End Region


#Region "Device Time and set daylight Saving"
    ''' <summary>
    ''' With PC time selected, the date and time pickers are disabled because SetDeviceTime then
    ''' ignores them.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If (RdBtn_Cnfg_MdPcTm.Checked = True) Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If (RdBtn_Cnfg_MdUsrTm.Checked = True) Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rounds Val toward zero to a multiple of FrmtVal. For example, Val 12.37, FrmtVal 0.05 and
    ''' DigAftrPnt 2 give a factor of 100, so 1237 minus (1237 Mod 5 = 2) gives 1235, and the result
    ''' is 12.35.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim RetvalClmp As Decimal = 0
        Dim FactorMul As Integer = 1
        ' When FrmtVal is 1 or more the factor stays 1. For example, Val 17.8 and FrmtVal 5 give
        ' 17, minus 2, which is 15.
        If (FrmtVal < 1) Then
            FactorMul = Math.Pow(10, DigAftrPnt)
        End If
        ' The scaled value must fit in an Integer. A negative Val keeps its sign through Mod, so
        ' -17 with FrmtVal 5 becomes -15.
        Dim OrgValInt As Integer = CInt(Math.Truncate(Val * FactorMul))
        Dim FrmtValInt As Integer = FrmtVal * FactorMul
        ' If FrmtVal times the factor converts to 0, the Mod throws and the exception reaches the
        ' caller.
        Dim RemVal As Integer = OrgValInt Mod FrmtValInt
        RetvalClmp = CDec((OrgValInt - RemVal) / FactorMul)
        Return RetvalClmp
    End Function
    ''' <summary>
    ''' Builds seven words (year offset, month, day, day of week, hour, minute, second) and writes
    ''' them as one block only after UnLockDevCnfgRdPassWord returns 1. Any exception is swallowed,
    ''' so a failed write shows no message.
    ''' </summary>
    Private Sub SetDeviceTime()
        Try
            Dim WrRegBuf(6) As UInt16
            Dim FuncRetVal As Byte
            If (RdBtn_Cnfg_MdPcTm.Checked = True) Then
                Dim TmNow As DateTime = Now
                ' The year is sent as an offset from 2000, and DayOfWeek is the .NET value, which
                ' counts Sunday as 0.
                WrRegBuf(0) = TmNow.Year - 2000
                WrRegBuf(1) = TmNow.Month
                WrRegBuf(2) = TmNow.Day
                WrRegBuf(3) = TmNow.DayOfWeek
                WrRegBuf(4) = TmNow.Hour
                WrRegBuf(5) = TmNow.Minute
                WrRegBuf(6) = TmNow.Second
            Else
                ' In user mode the date comes from the date picker and the time from the separate
                ' time picker.
                WrRegBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                WrRegBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                WrRegBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                WrRegBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                WrRegBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                WrRegBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                WrRegBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If

            'Write Date 
            FuncRetVal = 0
            ' The block is written only when the unlock call returns 1. Any other result skips the
            ' write.
            FuncRetVal = UnLockDevCnfgRdPassWord()
            If (FuncRetVal = 1) Then
                For Ix As Integer = 0 To 6
                    MBWrRegBuf(Ix) = WrRegBuf(Ix)
                Next

                ' One block of seven words goes to address 5120. All MB* fields, including the
                ' copied MBWrRegBuf entries 0 to 6, must be set before GLB_WriteMultiRegister is
                ' called.
                MBDtAddrVar = 5120
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                FuncRetVal = GLB_WriteMultiRegister()
            End If

        Catch ex As Exception
            If (False = True) Then MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) 'GblCntxtEnbl
        End Try
    End Sub
    ''' <summary>
    ''' Queues request type 9, so SetDeviceTime runs later from HandleRequest instead of here in the
    ''' click handler.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If (True = AllEvntEnb) Then
            RequestType = 9
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
#End Region


#Region "IP Convert"
    ''' <summary>
    ''' Reads four three-character fields at positions 1, 5, 9 and 13, so the text must follow the
    ''' ddd.ddd.ddd.ddd layout. Values above 255 become 255. IpBuf must hold at least four bytes.
    ''' There is no Try block, so non-numeric or negative fields throw to the caller.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String
        Dim RetVal As String
        Dim Ix As Integer = 0
        Dim ByteVal As Integer = 0
        ByteVal = CInt(Mid(FncStr, 1, 3))
        If (ByteVal > 255) Then ByteVal = 255
        IpBuf(0) = CByte(ByteVal)
        ByteVal = CInt(Mid(FncStr, 5, 3))
        If (ByteVal > 255) Then ByteVal = 255
        IpBuf(1) = CByte(ByteVal)
        ByteVal = CInt(Mid(FncStr, 9, 3))
        If (ByteVal > 255) Then ByteVal = 255
        IpBuf(2) = CByte(ByteVal)
        ByteVal = CInt(Mid(FncStr, 13, 3))
        If (ByteVal > 255) Then ByteVal = 255
        IpBuf(3) = CByte(ByteVal)
        ' Rebuilds the text from the clamped bytes with zero padding. For example, a field of 300
        ' comes back as "255" and a field of 7 as "007".
        RetVal = ""
        For Ix = 0 To 3
            RetVal &= String.Format("{0:000}", IpBuf(Ix))
            If (Ix < 3) Then RetVal &= "."
        Next
        Return RetVal

    End Function
#End Region

#Region "Numeric and Combo Box set value"
    ''' <summary>
    ''' Each overload clamps val into Minimum..Maximum before assigning it, because assigning an
    ''' out-of-range Value to a NumericUpDown throws. Any other exception is swallowed.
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
            If (False = True) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Int32)
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf (val < NumUpDwn.Minimum) Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex As Exception
            If (False = True) Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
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
            If (False = True) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) 'GblCntxtEnbl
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
            If (False = True) Then MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' val is a fixed-point integer scaled by 10^DecimalPlaces. For example, DecimalPlaces 1 and
    ''' val 1234 show 123.4. Only 0 to 2 decimal places are handled, and with more decimal places
    ''' the control is left unchanged, even when the value is out of range.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Int32)
        Try
            Dim FncVal As Double
            ' The range check uses the scaled value. For example, 1234 with DecimalPlaces 2 is
            ' checked as 12.34 against Maximum.
            If (val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum) Then
                If (numUpDown.DecimalPlaces <= 2) Then numUpDown.Value = numUpDown.Maximum
            ElseIf (val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum) Then
                If (numUpDown.DecimalPlaces <= 2) Then numUpDown.Value = numUpDown.Minimum
            Else

                FncVal = val

                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = FncVal
                    Case 1
                        numUpDown.Value = CType(FncVal / 10, Decimal)
                    Case 2
                        numUpDown.Value = CType(FncVal / 100, Decimal)
                End Select

            End If
        Catch ex As Exception
            If (False = True) Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) 'GblCntxtEnbl
        End Try
    End Sub
    ''' <summary>
    ''' Clamps the index to the last item. On an empty list Count - 1 is -1, so the selection is
    ''' cleared.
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
            If (False = True) Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' A negative index selects item 0. On an empty list that assignment throws, and the exception
    ''' is swallowed, leaving the selection as it was.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Int32)
        Try
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf (Ix < 0) Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If (False = True) Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region

#Region "IP, Date and Time Convert"
    ''' <summary>
    ''' Unpacks two 16-bit words, low byte first, into four zero-padded three-digit fields with no
    ''' separators. For example, IpVal1 = &amp;H0A01 starts the string with "001010".
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Dim RetStr As String
        Dim ByteStr As String
        Try
            RetStr = ""
            ByteStr = String.Format("{0:000}{1:000}{2:000}{3:000}", (IpVal1 And &HFF), ((IpVal1 >> 8) And &HFF), (IpVal2 And &HFF), ((IpVal2 >> 8) And &HFF))
            RetStr = ByteStr
            Return RetStr
        Catch ex As Exception
            If (False = True) Then MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Gives the same twelve-digit format from the first four bytes. A shorter array throws, and
    ''' the function then returns an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Dim RetStr As String
        Dim ByteStr As String
        Try
            RetStr = ""
            ByteStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            RetStr = ByteStr
            Return RetStr
        Catch ex As Exception
            If (False = True) Then MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The low byte is the first two-digit field and the high byte the second, both after a fixed
    ''' date prefix. For example, &amp;H1E0C gives "12:30".
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Dim RetStr As String
        Try
            RetStr = ""
            RetStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, (DtTMVal >> 8))
            Return RetStr
        Catch ex As Exception
            If (False = True) Then MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On any error the same fixed prefix is returned with both fields set to zero.
            Return "01.01.2001 00:00"
        End Try
    End Function
#End Region


End Class
End Namespace
