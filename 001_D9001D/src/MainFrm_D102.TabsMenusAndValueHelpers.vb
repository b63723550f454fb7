' Runs the main form's queued device requests, switches which of its stacked tab controls is
' shown, and provides small helpers that clamp values into controls and format device words. Event
' handlers such as the harmonic-channel combo do not talk to the device themselves. They store
' RequestType and set RequestPending and FastRqstRspns, and HandleRequest later does the work,
' clears those flags and restarts PollingTimer. SlctMainTab, CheckPassWord and the protection menu
' items share CnfgModeEnable, PassPrtctEnbl and MainTabIx to keep the configuration pages behind
' passForm. The value helpers clamp out-of-range input to control limits and swallow their
' exceptions silently.
Imports System
Imports System.Drawing.Printing

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    'THIS FUNCTION HANDELS THE REQUEST SEND FROM ANOTHER THREAD
    ' SYNCHRONIZED INVOKE VARIABLE FOR SAFE THREADING
    Private Sub HandleRequest()

        ' Each case performs one queued action, then clears FastRqstRspns and RequestPending so
        ' that another request can be queued. All cases except the config-mode and boot-mode
        ' requests also call PollingTimer.Start afterwards, so polling resumes only after the
        ' device work has returned.
        Select Case RequestType

            Case RequestEnum.ChngHarmChn_Rqst
                MBVariable.FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' Re-enables the channel combo that CmbBx_HarmChnIx_SelectedIndexChanged disabled
                ' when it queued this request.
                BtnHarmChn_Enbl(True)

            Case RequestEnum.SetCnfgModeOn_Rqts
                MBVariable.FastRqstRspns = False

                ' The password is asked only when protection is on and config mode is not yet
                ' unlocked. With protection off, or already unlocked, the last configuration page
                ' held in MainTabIx is shown directly, and a wrong password falls back to the
                ' SCADA page 0.
                If PassPrtctEnbl And (Not CnfgModeEnable) = True Then
                    If CheckPassWord() = True Then
                        SlctMainTab(MainTabIx)
                    Else
                        SlctMainTab(0)
                    End If
                Else
                    SlctMainTab(MainTabIx)
                End If
                RequestPending = False

            Case RequestEnum.ReadFromDvc_Rqst

                MBVariable.FastRqstRspns = False
                ReadFromDevice()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.ReadFromFile_Rqst

                MBVariable.FastRqstRspns = False
                ReadFromFile()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.WriteToDvc_Rqst

                MBVariable.FastRqstRspns = False
                WriteToDevice()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.WriteToFile_Rqst

                MBVariable.FastRqstRspns = False
                WriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.CntrRst_Rqst

                MBVariable.FastRqstRspns = False
                ' CounterResetIndex, MBVariable.SimButton, CounterSetAddr and CounterSetVal are
                ' read when the request runs, not when it was queued, so the queuing code must
                ' leave them unchanged until RequestPending drops.
                CountersReset(CounterResetIndex)
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.EventRead_Rqst

                MBVariable.FastRqstRspns = False
                EventRead()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.EventWriteToFile_Rqst

                MBVariable.FastRqstRspns = False
                EventWriteToFile()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.SetDvcDtTm_Rqst

                MBVariable.FastRqstRspns = False
                SetDeviceTime()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.SetBoot_Rqst

                MBVariable.FastRqstRspns = False
                SetDeviceBootMode()
                RequestPending = False

            Case RequestEnum.Logout_Rqst

                MBVariable.FastRqstRspns = False

                OpenConnectionFrame()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.Simulate_Rqst

                MBVariable.FastRqstRspns = False
                SendSimulateButton(MBVariable.SimButton)
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.ResetMainsCntr_Rqst

                MBVariable.FastRqstRspns = False
                WriteMainsCounters(CounterSetAddr, CounterSetVal)
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.ReadFromDvc_LngRqst
                MBVariable.FastRqstRspns = False

                LngReadFromDevice()
                RequestPending = False
                PollingTimer.Start()


            Case RequestEnum.WriteLang_Rqst

                MBVariable.FastRqstRspns = False

                WriteLngToFile()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.UploadingLanguage_Rqst

                MBVariable.FastRqstRspns = False

                UploadLanguage()
                RequestPending = False
                PollingTimer.Start()

            Case RequestEnum.UploadUserOutputs_Rqst

                MBVariable.FastRqstRspns = False

                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select
    End Sub
    'THIS FUNCTION HANDELS THE LOGIN MENU
    Private Function CheckPassWord() As Boolean
        'Get the code to enter the Config mode
        CheckPassWord = False
        ' ShowDialog blocks until passForm closes, and GetSetPassMatch is read afterwards to
        ' decide the outcome. Both branches also call SlctMainTab, and the caller in HandleRequest
        ' then selects the page again.
        passForm.ShowDialog()

        If passForm.GetSetPassMatch Then
            SlctMainTab(1)
            CnfgModeEnable = True
            CheckPassWord = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            CheckPassWord = False
        End If

    End Function

    'THIS FUNCTION HANDLES THE CONTROLS VISIBILITY
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' Cleared on every call and set again only in the SCADA branch, so whenever a
        ' configuration page is shown this flag stays False.
        LcdRdDataEnb = False

        ' Valid values are 0 for the SCADA view and 10 to 80 in steps of ten for the eight
        ' configuration tab controls. Any other value, such as the 1 passed by CheckPassWord,
        ' matches no case and only clears LcdRdDataEnb. Each configuration case hides everything,
        ' shows one control, switches TbCntrl1_Main to page 1 and records the choice in both
        ' MainTabIx and My.Settings.MainTabPg.
        Select Case tab

            Case 0

                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()

                TrVw_MainScd.Select()

                TbCntrl1_Main.SelectTab(0)
                ' MainTabIx is left unchanged here, so the last configuration page is kept and
                ' reopened by the config-mode request.
                My.Settings.MainTabPg = 0
                ' LcdRdDataEnb is set again only when the SCADA tab control is on its first page.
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
    ''' Docking all nine tab controls to Fill stacks them in the same area, and SlctMainTab then
    ''' decides which one is seen by toggling Visible.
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
    ''' SlctMainTab calls this before showing a control, so only the control it makes visible
    ''' afterwards remains shown.
    ''' </summary>
    Private Sub AllConfgTbPgUnVisible()
        'All the configuration tab is made unvisible
        TbCntrl_DevCnfg.Visible = False
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_MainsCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False
        'All the Scada tab is made unvisible
        TbCntrl_AllViewScd.Visible = False
    End Sub

    ''' <summary>
    ''' Unlike AllConfgTbPgUnVisible, this does not touch TbCntrl_AllViewScd; its Enabled state
    ''' stays as it was.
    ''' </summary>
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)
        'All the configuration tab is made Enable/Disable
        TbCntrl_DevCnfg.Enabled = sts
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_MainsCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts
    End Sub

    'THIS FUNCTION HANDLES HARMONICS CHANNEL NUMBER
    Private Sub ChngHarmChn()
        ' The combo handler clamps HarmChnIx to 0..HarmChnIxMax before queuing this request. The
        ' index is written as one register at address 8194. HarmChnChck, which the handler reset
        ' to False, is set True after the write call returns.
        MBVariable.MBRegisterDataVar = CType(HarmChnIx, UShort)
        MBVariable.MBDtAddrVar = 8194
        MBVariable.Glb_WriteSingleRegister()
        HarmChnChck = True
    End Sub

    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If enbl = True Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub

    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        ' With AllEvntEnb False the change is ignored, so setting this combo from code, for
        ' example through SetCmbBxIndex, queues nothing while the flag is off.
        If MBVariable.AllEvntEnb Then

            ' SelectedIndex is -1 when nothing is selected. The clamp below turns that into 0, and
            ' anything above HarmChnIxMax into HarmChnIxMax.
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex

            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            Else
                If HarmChnIx < 0 Then
                    HarmChnIx = 0
                End If
            End If

            ' Queues ChngHarmChn_Rqst for HandleRequest and disables the combo, so a second change
            ' cannot be queued before this one is written; HandleRequest re-enables it.
            HarmChnChck = False
            RequestType = RequestEnum.ChngHarmChn_Rqst
            RequestPending = True
            MBVariable.FastRqstRspns = True
            BtnHarmChn_Enbl(False)

        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If MBVariable.AllEvntEnb Then

        End If

        ' The index moves in steps of one between 1 and 5: Up acts only from 4 or below, and Down
        ' only from 2 or above. Each new index is applied to the chart and saved in My.Settings.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx = ScopeChrtSclIx + 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If MBVariable.AllEvntEnb Then

        End If

        ' Stops at 1, so this button cannot bring the Y axis down to a zero span.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx = ScopeChrtSclIx - 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ' The Y range is symmetric around zero in steps of 1024 per index, so index 3 gives -3072
        ' to 3072.
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024
    End Sub

    'HELPER SUBROUTINE
    'THIS SUBROUTINE WILL EXIT THE APPLICATION
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' AllLoopEnable is cleared before the form is disposed so that loops testing it can stop;
        ' Application.Exit then ends the message loop.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

    'THIS FUNCTION WILL OPEN ABOUT FRAME
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    Private Sub OpenConnectionFrame()
        'First open the connection frame
        frmMainConnection.Visible = True
        'if the modbus status is ok, and scan is not active, then start the scan
        If MBVariable.ConnectStatus And (ScanModeActive = False) Then
            ScadaStart()
        End If
    End Sub


    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        ' Acts only while protection is on, that is, while this item is unchecked. A matching
        ' password turns protection off, updates both menu checks, unlocks config mode and saves
        ' the choice. A mismatch keeps protection on and locks config mode.
        If DisableTlStrpMnItm.Checked = False Then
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

        Else
            'Do nothing
        End If
    End Sub

    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Turning protection on also needs the password. On a match the menu checks swap, config
        ' mode is locked so the next config request asks again, and the setting is saved. On a
        ' mismatch PassPrtctEnbl is set False and the menu checks are left as they were.
        If EnableTlStrpMnItm.Checked = False Then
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
        Else
            'do nothing
        End If
    End Sub

    ''' <summary>
    ''' Cuts Val toward zero to a multiple of FrmtVal. When FrmtVal is below 1, both numbers are
    ''' first scaled by 10^DigAftrPnt so that Mod works on integers. Example: Val 12.37, FrmtVal
    ''' 0.05 and DigAftrPnt 2 give scale 100; 1237 Mod 5 is 2, and (1237 - 2) / 100 is 12.35. Mod
    ''' keeps the sign of Val, so -12.37 gives -12.35.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim TmpoVal As Integer
        Dim TmpoFrmt As Integer
        Dim TmpoMdulo As Integer
        Dim OnpntScle = 1
        Dim FtngPntVal As Decimal

        'Scaling for One Point

        If FrmtVal < 1 Then
            ' The Decimal-to-Integer assignments below round to the nearest integer, with halves
            ' going to the even neighbour. A FrmtVal that scales to 0 makes the Mod throw
            ' DivideByZeroException, which is not caught here.
            OnpntScle = CType(10 ^ DigAftrPnt, Integer)
        End If
        ' Value to be displayed taken in a temporary variable
        TmpoVal = Val * OnpntScle
        ' Required format taken in a temporary variable
        TmpoFrmt = FrmtVal * OnpntScle
        ' Formatting the value temporary variable
        TmpoMdulo = TmpoVal Mod TmpoFrmt
        ' Creating the deviation temporary variable
        FtngPntVal = (TmpoVal - TmpoMdulo) / OnpntScle

        ClmpValue = FtngPntVal

    End Function

    'THIS LOAD SETINGS
    Private Sub SetDeviceTime()

        'Variables
        Dim NwTimeBuf(6) As UShort
        Dim StsVal As Byte
        'set date first
        Dim i As Integer
        ' NwTimeBuf receives seven words in this order: year offset, month, day, weekday
        ' (DayOfWeek, so Sunday is 0), hour, minute and second. This is the order in which they
        ' are written to the device.
        Try
            'first update the buffer
            If RdBtn_Cnfg_MdPcTm.Checked Then
                ' The year is stored as an offset from 2000, so 2024 is sent as 24. A year before
                ' 2000 goes negative and throws on conversion to UShort; the Catch shows it and
                ' nothing is written.
                Dim TmNow As DateTime = Now
                NwTimeBuf(0) = CType(TmNow.Year - 2000, UShort)
                NwTimeBuf(1) = CType(TmNow.Month, UShort)
                NwTimeBuf(2) = CType(TmNow.Day, UShort)
                NwTimeBuf(3) = CType(TmNow.DayOfWeek, UShort)
                NwTimeBuf(4) = CType(TmNow.Hour, UShort)
                NwTimeBuf(5) = CType(TmNow.Minute, UShort)
                NwTimeBuf(6) = CType(TmNow.Second, UShort)
            Else
                ' Manual mode takes the date from one picker and the time of day from a separate
                ' picker.
                NwTimeBuf(0) = CType(DtTmPckr_Cnfg_MdDate.Value.Year - 2000, UShort)
                NwTimeBuf(1) = CType(DtTmPckr_Cnfg_MdDate.Value.Month, UShort)
                NwTimeBuf(2) = CType(DtTmPckr_Cnfg_MdDate.Value.Day, UShort)
                NwTimeBuf(3) = CType(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek, UShort)
                NwTimeBuf(4) = CType(DtTmPckr_Cnfg_MdTime.Value.Hour, UShort)
                NwTimeBuf(5) = CType(DtTmPckr_Cnfg_MdTime.Value.Minute, UShort)
                NwTimeBuf(6) = CType(DtTmPckr_Cnfg_MdTime.Value.Second, UShort)
            End If
            'now unlock device
            StsVal = 0
            ' The write is attempted only when the unlock returns 1. StsVal then holds the write
            ' result, so the message below reports either a failed unlock or a failed write.
            StsVal = UnLockDevCnfgRdPassWord()
            'check status 
            If (StsVal = 1) Then
                For i = 0 To 6
                    MBVariable.MBWrRegBuf(i) = NwTimeBuf(i)
                Next
                'Then Update device
                MBVariable.MBDtAddrVar = 5120
                ' One block of seven words, starting at address 5120, carries the whole buffer
                ' copied above.
                MBVariable.MBWordOfBlckVar = 7
                MBVariable.MBNumOfBlckVar = 1
                StsVal = MBVariable.Glb_WriteMultiRegister()
            End If
            If StsVal <> 1 Then MsgBox("Write failed... ", vbInformation, MBVariable.MsgBxPrgTitleStr)
        Catch e As Exception
            MsgBox("SetDeviceTime() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Parses an address in fixed-width form, with octets starting at characters 1, 5, 9 and 13.
    ''' Each three-character piece is converted to Integer by late binding, clamped to at most 255
    ''' and stored in IpBuf, which needs at least four elements. The string is then rebuilt with
    ''' three-digit octets, so a field of 300 comes back as 255 and a field of 7 as 007. A blank or
    ''' non-numeric field makes the conversion throw, and nothing here catches it.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf As Byte()) As String
        Dim i As Integer
        Dim SctVar As Integer = 0
        Dim RtnVal As String

        SctVar = Mid(FncStr, 1, 3)
        If SctVar > 255 Then
            SctVar = 255
        End If
        IpBuf(0) = SctVar

        SctVar = Mid(FncStr, 5, 3)
        If SctVar > 255 Then
            SctVar = 255
        End If
        IpBuf(1) = SctVar

        SctVar = Mid(FncStr, 9, 3)
        If SctVar > 255 Then
            SctVar = 255
        End If
        IpBuf(2) = SctVar

        SctVar = Mid(FncStr, 13, 3)
        If SctVar > 255 Then
            SctVar = 255
        End If
        IpBuf(3) = SctVar

        RtnVal = ""

        For i = 0 To 3
            RtnVal = RtnVal & (String.Format("{0:000}", IpBuf(i)))
            If i < 3 Then
                RtnVal = RtnVal & "."
            End If
        Next

        RdIpTxtBx = RtnVal

    End Function


    'THIS SUBROUTINE UPDATES A NUMERIC UP  DWN VALUE
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        ' Clamps val into Minimum..Maximum before assigning, because assigning an out-of-range
        ' Value throws. Any other exception is swallowed because the message call sits behind If
        ' False, so a failure leaves the control unchanged without notice.
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If (val < NumUpDwn.Minimum) Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'THIS SUBROUTINE UPDATES A NUMERIC UP  DWN VALUE
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        ' The Integer, UShort and Decimal overloads repeat the Byte version's clamp. The static
        ' type of val picks the overload.
        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If (val < NumUpDwn.Minimum) Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'THIS SUBROUTINE UPDATES A NUMERIC UP  DWN VALUE
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If (val < NumUpDwn.Minimum) Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'THIS SUBROUTINE UPDATES A NUMERIC UP  DWN VALUE
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Try
            If (val > NumUpDwn.Maximum) Then
                NumUpDwn.Value = NumUpDwn.Maximum
            Else
                If (val < NumUpDwn.Minimum) Then
                    NumUpDwn.Value = NumUpDwn.Minimum
                Else
                    NumUpDwn.Value = val
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'this subroutine convert the input value to a point type value which can be finaly updated on a numericupdwn control
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim tmpoval As Double

        Try
            ' val is a raw integer scaled by 10^DecimalPlaces, so 235 shows as 23.5 at one
            ' decimal place. The range test below compares the scaled value, after the
            ' division. DecimalPlaces above 2 leaves Value unchanged.
            Select Case numUpDown.DecimalPlaces
                Case 0
                    tmpoval = val
                Case 1
                    tmpoval = val / 10
                Case 2
                    tmpoval = val / 100
                Case Else
                    Exit Sub
            End Select
            'first check if value is > than Max or < than min, if yes then update value
            If tmpoval > numUpDown.Maximum Then
                tmpoval = numUpDown.Maximum
            Else
                If tmpoval < numUpDown.Minimum Then
                    tmpoval = numUpDown.Minimum
                End If
            End If
            numUpDown.Value = CType(tmpoval, Decimal)

        Catch e As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub

    'this subroutine sets the combo box index by checking the boundaries
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)
        ' An index above the last item selects the last one. With an empty list Items.Count - 1 is
        ' -1, so any index sets SelectedIndex to -1 and clears the selection. Setting
        ' SelectedIndex raises SelectedIndexChanged, so handlers such as the harmonic-channel one
        ' run unless AllEvntEnb is False.
        Try
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            Else
                If (Ix < 0) Then
                    CmbBx.SelectedIndex = 0
                Else
                    CmbBx.SelectedIndex = Ix
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetCmbBxIndex() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    'this subroutine sets the combo box index by checking the boundaries
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        ' A negative index selects item 0. With an empty list, a non-negative index clears the
        ' selection, while a negative one throws inside the Try and is swallowed.
        Try
            If (Ix > CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            Else
                If (Ix < 0) Then
                    CmbBx.SelectedIndex = 0
                Else
                    CmbBx.SelectedIndex = Ix
                End If
            End If
        Catch e As Exception
            If False Then MsgBox("SetCmbBxIndex() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    'this function converts the input 4 byte unsigned integer number to string 
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UShort, ByVal IpVal2 As UShort) As String
        Dim RtnString As String

        Try
            RtnString = ""
            ' Each word holds two octets, low byte first, each printed as three digits with no
            ' separators. Example: IpVal1 &H0201 and IpVal2 &H0403 give 1, 2, 3 and 4, so the
            ' result is 001002003004.
            RtnString = String.Format("{0:000}{1:000}{2:000}{3:000}", (IpVal1 And CInt(&HFF)), ((IpVal1 >> 8) And CInt(&HFF)), (IpVal2 And CInt(&HFF)), ((IpVal2 >> 8) And CInt(&HFF)))
            CnvrtIpIntToStr = RtnString
        Catch e As Exception
            If False Then MsgBox("CnvrtIpIntToStr() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            CnvrtIpIntToStr = ""
        End Try

    End Function

    'this function converts the input 4 byte unsigned integer number to string 
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Dim RtnString As String

        Try
            RtnString = ""
            ' Uses the same 12-digit format with no separators as CnvrtIpIntToStr, taken from the
            ' first four array bytes. An array shorter than four throws, and the function then
            ' returns an empty string.
            RtnString = String.Format("{0:000}{1:000}{2:000}{3:000}", CType(IpVal(0), Byte), CType(IpVal(1), Byte), CType(IpVal(2), Byte), CType(IpVal(3), Byte))
            CnvrtIpBytToStr = RtnString
        Catch e As Exception
            If False Then MsgBox("CnvrtIpBytToStr() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            CnvrtIpBytToStr = ""
        End Try

    End Function

    'this function converts the input unsigned integer value into the form suitable for date and time
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UShort) As String
        Dim StrVal As String

        Try
            StrVal = ""
            ' The low byte is printed as hours and the high byte as minutes after the fixed date
            ' text, so &H1E08 ends in 08:30. Neither byte is range-checked.
            StrVal = String.Format("01.01.2001 {0:00}:{1:00}", CInt(DtTMVal And CInt(&HFF)), CType(((DtTMVal >> 8)), UShort))
            CnvrtDtTmIntToStr = StrVal
        Catch e As Exception
            If False Then MsgBox("CnvrtDtTmIntToStr() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            CnvrtDtTmIntToStr = "01.01.2001 00:00"
        End Try

    End Function

    Private Function ChckBitOnValue(ByVal Val As UShort, ByVal BitIx As Integer) As Boolean
        'checks if the bit is ON than sets the check state value of control 
        Try
            ' Returns True when Val And BSET(BitIx) is nonzero; the Integer result is converted to
            ' Boolean implicitly.
            If (Val And BSET(BitIx)) Then
                Return True
            Else
                Return False
            End If
        Catch e As Exception
            If False Then MsgBox("ChckBitOnValue() : ---> " & e.Message, vbInformation, MBVariable.MsgBxPrgTitleStr)
            Return False
        End Try
    End Function

End Class
End Namespace
