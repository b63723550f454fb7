' Turns queued user actions into device and file operations, switches the docked tab control shown
' in the form, and loads values into controls. Handlers record an action in RequestType,
' RequestPending and MBVariable.FastRqstRspns; HandleRequest later dispatches on RequestType,
' clears both flags and usually restarts PollingTimer. PassPrtctEnbl and CnfgModeEnable hold the
' password state that the menu handlers, CheckPassWord and request type 1 share. For each known
' page, SlctMainTab hides all ten tab controls, shows one and remembers the last configuration
' page in MainTabIx. The setters clamp values to control ranges, and the IP helpers convert
' between bytes, register words and digit strings.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the single action recorded in RequestType. Every case first clears FastRqstRspns and
    ''' ends by clearing RequestPending. All cases except 1 and 10 also restart PollingTimer, so
    ''' after a password prompt or a boot-mode change polling is not resumed here. A RequestType
    ''' outside 0 to 17 matches no case and leaves RequestPending as it was.
    ''' </summary>
    Private Sub HandleRequest()
        Select Case RequestType
            ' Completes a harmonic channel change queued by CmbBx_HarmChnIx_SelectedIndexChanged,
            ' which disabled the combo box; the box is enabled again only after the register
            ' write.
            Case 0
                MBVariable.FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                BtnHarmChn_Enbl(True)
            Case 1 'Password Request
                MBVariable.FastRqstRspns = False
                ' The prompt appears only when protection is on and configuration mode is not
                ' already granted. Once CheckPassWord succeeds, later type 1 requests open
                ' MainTabIx directly until CnfgModeEnable is cleared again.
                If PassPrtctEnbl And CnfgModeEnable = False Then 'if password protect enable
                    If CheckPassWord() Then 'check it
                        ' MainTabIx holds the last configuration page chosen, because SlctMainTab
                        ' stores it for pages 10 to 90 but not for page 0.
                        SlctMainTab(MainTabIx)
                    Else
                        ' A wrong password falls back to the overview page 0.
                        SlctMainTab(0)
                    End If
                Else 'if disable take in config mode directly
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False
            Case 2
                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 3
                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()
            Case 4
                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 5
                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 6
                MBVariable.FastRqstRspns = False
                ' The argument is read from CounterResetIndex as it stands when this request runs,
                ' not when it was queued; the same holds for the fields passed in cases 12 and 13.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()
            Case 7
                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()
            Case 8
                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 9
                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()
            Case 10
                MBVariable.FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False
            Case 11
                MBVariable.FastRqstRspns = False
                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()
            Case 12
                MBVariable.FastRqstRspns = False
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()
            Case 13
                MBVariable.FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()
            Case 14
                MBVariable.FastRqstRspns = False
                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()
            Case 15
                MBVariable.FastRqstRspns = False
                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()
            Case 16
                MBVariable.FastRqstRspns = False
                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()
            Case 17
                MBVariable.FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()
        End Select
    End Sub

    Private Function CheckPassWord() As Boolean
        'This function is used to check the entered password
        'and if it is OK then enable the configuration mode and return true
        'if not then just disable the configuration mode and just return false
        Dim Result As Boolean = False
        ' The dialog is modal, so the match result is read only after the user closes it.
        passForm.ShowDialog()
        If passForm.GetSetPassMatch Then
            ' Tab 1 has no case in SlctMainTab, so this call only clears LcdRdDataEnb; request
            ' type 1 then opens the real page from MainTabIx.
            SlctMainTab(1)
            CnfgModeEnable = True
            Result = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            Result = False
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Accepts 0 for the overview and multiples of ten from 10 to 90 for the nine configuration tab
    ''' controls; any other number matches no case and only clears LcdRdDataEnb. Configuration pages
    ''' select tab 1 of TbCntrl1_Main and the configuration tree, while page 0 selects tab 0 and the
    ''' overview tree.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' LcdRdDataEnb is cleared for every page and set again only on page 0 when its first
        ' sub-tab is selected.
        LcdRdDataEnb = False
        Select Case tab
            Case 0
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                ' Page 0 is persisted to My.Settings but leaves MainTabIx unchanged, so the
                ' previous configuration page can be reopened after a password prompt.
                My.Settings.MainTabPg = 0
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then LcdRdDataEnb = True

            Case 10
                ' Each configuration case repeats one pattern: hide everything, show one docked
                ' tab control, then record the page in MainTabIx and My.Settings.MainTabPg.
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
        If tab = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Docks all ten tab controls to fill their container, so whichever one SlctMainTab makes
    ''' visible takes the whole space.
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
    ''' Hides all ten tab controls, including the overview; SlctMainTab calls it before showing the
    ''' page it wants.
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
    ''' Enables or disables only the nine configuration tab controls; the overview control
    ''' TbCntrl_AllViewScd is left as it is.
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

    ''' <summary>
    ''' Sends the selected harmonic channel index to the device as one register write at address
    ''' 8194. HarmChnChck becomes True once the write call returns, pairing with the False set when
    ''' the selection changed.
    ''' </summary>
    Private Sub ChngHarmChn()
        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = 8194
        MBVariable.Glb_WriteSingleRegister()
        HarmChnChck = True
    End Sub

    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub

    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged
        ' Does nothing while MBVariable.AllEvntEnb is false.
        If MBVariable.AllEvntEnb Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected; the clamp turns that into 0 and caps
            ' anything above HarmChnIxMax.
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If
            ' Queues request type 0 and disables the combo box, so no second change can be made
            ' there before HandleRequest writes this one.
            HarmChnChck = False
            RequestType = 0
            RequestPending = True
            MBVariable.FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If
    End Sub

    Private Sub Btn_Scope_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If MBVariable.AllEvntEnb Then
        End If
        ' The scale index moves in steps of one between 1 and 5: Up applies only while it is 4 or
        ' less, Down only while it is 2 or more. A starting value outside that range is not
        ' corrected here. Each change is saved in My.Settings.ScopeSclIx_UsrSet.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If MBVariable.AllEvntEnb Then
        End If
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    ''' <summary>
    ''' Sets a symmetric Y range of 1024 per scale step; for example, index 3 gives -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The order is: clear MBVariable.AllLoopEnable, dispose this form, then end the
        ' application's message loops.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Run as request type 11: shows the connection frame and calls ScadaStart only when already
    ''' connected and scan mode is not active.
    ''' </summary>
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True
        If MBVariable.ConnectStatus And ScanModeActive = False Then ScadaStart()
    End Sub

    Private Sub DisableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles DisableTlStrpMnItm.Click
        ' Acts only when protection is not already disabled, and the current password must be
        ' entered. On a match, protection is turned off, saved to My.Settings and configuration
        ' mode granted. On a mismatch, protection stays on and configuration mode is withdrawn.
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

    Private Sub EnableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles EnableTlStrpMnItm.Click
        ' Turning protection back on also needs the password and clears CnfgModeEnable, so the
        ' next type 1 request prompts again. On a mismatch PassPrtctEnbl is set False, leaving
        ' protection off.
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

    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        ' PC time mode greys out both pickers, and SetDeviceTime then reads the system clock
        ' instead.
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub

    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        ' User time mode enables the pickers that SetDeviceTime reads when PC time is not checked.
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Drops the remainder of Val modulo FrmtVal, working on integers. When FrmtVal is below 1,
    ''' both values are first scaled by 10^DigAftrPnt. Example: Val 12.37, FrmtVal 0.05 and
    ''' DigAftrPnt 2 give pw 100, tmpVl 1237, DiffVal 5, ValFnd 2 and a result of 12.35.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim pw As Integer
        Dim tmpVl As Integer
        Dim DiffVal, ValFnd As Integer
        Dim ResVal As Decimal

        pw = 1
        If FrmtVal < 1 Then pw = 10 ^ DigAftrPnt
        ' Assigning to Integer rounds to the nearest whole number, ties to even. With pw 1, a Val
        ' of 17.6 becomes 18 before the remainder, and with FrmtVal 5 the result is 15. Mod keeps
        ' the sign of tmpVl, so negative values move toward zero.
        tmpVl = Val * pw
        DiffVal = FrmtVal * pw
        ValFnd = (tmpVl) Mod (DiffVal)
        ResVal = (tmpVl - (ValFnd)) / pw
        Return ResVal
    End Function

    ''' <summary>
    ''' Run as request type 9. Packs a date and time into seven 16-bit words in this order: year
    ''' minus 2000, month, day, day of week (0 for Sunday, as DateTime.DayOfWeek numbers it), hour,
    ''' minute and second.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim MdlDataBuf(6) As UInt16, RetVal As Byte
        Dim j As Integer
        Try
            If RdBtn_Cnfg_MdPcTm.Checked Then
                Dim TmNow As DateTime = Now
                MdlDataBuf(0) = TmNow.Year - 2000
                MdlDataBuf(1) = TmNow.Month
                MdlDataBuf(2) = TmNow.Day
                MdlDataBuf(3) = TmNow.DayOfWeek
                MdlDataBuf(4) = TmNow.Hour
                MdlDataBuf(5) = TmNow.Minute
                MdlDataBuf(6) = TmNow.Second
            Else
                ' In user time mode the date fields, including day of week, come from the date
                ' picker and the clock fields from the time picker.
                MdlDataBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                MdlDataBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                MdlDataBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                MdlDataBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                MdlDataBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                MdlDataBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                MdlDataBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If
            RetVal = 0
            ' The clock block is written only when the unlock returns 1. Any other result leaves
            ' the device clock unchanged and is reported.
            RetVal = UnLockDevCnfgRdPassWord()
            If RetVal = 1 Then
                For j = 0 To 6
                    MBVariable.MBWrRegBuf(j) = MdlDataBuf(j)
                Next
                ' The seven words are written in buffer order as one block of seven registers
                ' starting at address 5120.
                MBVariable.MBDtAddrVar = 5120
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1
                RetVal = Glb_WriteMultiRegister()
            End If
            If RetVal <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Catch exp As Exception
            ' An exception, for example from a year before 2000 that cannot be stored as UInt16,
            ' is reported in a message box.
            MsgBox("SetDeviceTime() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        ' Queues request type 9 only while events are enabled; the clock is set when HandleRequest
        ' runs.
        If MBVariable.AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            MBVariable.FastRqstRspns = True
        End If
    End Sub

    ''' <summary>
    ''' Reads an address typed in fixed positions: three-character fields at 1, 5, 9 and 13, with
    ''' one separator character between them. A field above 255 is stored as 255, and IpBuf must
    ''' hold at least four bytes. The return value rebuilds the four bytes as three zero-padded
    ''' digits joined by dots, so a field typed as 300 comes back as 255.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String
        Dim TmpIx As Integer = 0
        Dim RetStr As String
        Dim Ix As Integer

        ' CInt throws on a field that is not numeric, and the exception is not caught here.
        TmpIx = CInt(Mid(FncStr, 1, 3))
        If TmpIx > 255 Then TmpIx = 255
        IpBuf(0) = TmpIx

        TmpIx = CInt((Mid(FncStr, 5, 3)))
        If TmpIx > 255 Then TmpIx = 255
        IpBuf(1) = TmpIx

        TmpIx = CInt((Mid(FncStr, 9, 3)))
        If TmpIx > 255 Then TmpIx = 255
        IpBuf(2) = TmpIx

        TmpIx = CInt((Mid(FncStr, 13, 3)))
        If TmpIx > 255 Then TmpIx = 255
        IpBuf(3) = TmpIx

        RetStr = ""
        For Ix = 0 To 3
            RetStr &= String.Format("{0:000}", IpBuf(Ix))
            If Ix < 3 Then RetStr &= "."

        Next
        Return RetStr
    End Function

    ''' <summary>
    ''' The four overloads share one pattern: clamp val to the control's Minimum and Maximum, then
    ''' assign it. Any exception is swallowed without a message and leaves the control unchanged.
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
        Catch exp As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Int32)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' val is a raw integer holding DecimalPlaces implied decimals. For example, 1234 with 2
    ''' decimal places shows 12.34. A value outside the range shows the nearest limit; within it,
    ''' only 0, 1 or 2 decimal places change the control.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Try
            Dim FndValueD As Double
            ' The limits are compared against the scaled value; for example, val 1234 with 1
            ' decimal place is tested as 123.4.
            Dim ScaledD As Double = CDbl(val) / (10 ^ numUpDown.DecimalPlaces)
            If ScaledD > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf ScaledD < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                FndValueD = CDbl(val)
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = FndValueD
                    Case 1
                        numUpDown.Value = FndValueD / 10.0
                    Case 2
                        numUpDown.Value = FndValueD / 100.0
                End Select
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Clamps the index to the item list before selecting it. With an empty list the upper limit is
    ''' -1, so the selection is cleared. Exceptions are swallowed.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' A negative index selects the first item. On an empty list that assignment fails, and the
    ''' exception is swallowed.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Int32)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch exp As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Unpacks two 16-bit register words into four octets, low byte first in each word, and formats
    ''' them as twelve digits with no separators. Example: IpVal1 2561 (&amp;H0A01) gives 001 then
    ''' 010, and IpVal2 0 gives 000000, so the result is 001010000000.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Dim StrVal As String
        Try
            StrVal = ""
            StrVal = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return StrVal
        Catch exp As Exception
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Formats the first four bytes as twelve zero-padded digits without dots, the same form
    ''' CnvrtIpIntToStr produces. An array shorter than four elements, or Nothing, raises an
    ''' exception that is caught, and an empty string is returned.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Dim StrVal As String
        Try
            StrVal = ""
            StrVal = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return StrVal
        Catch exp As Exception
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

End Class
End Namespace
