' Runs pending device and file operations and keeps the form's tab controls, charts and input
' controls consistent. UI handlers store an operation code in RequestType and set RequestPending
' and FastRqstRspns. HandleRequest then runs the routine chosen by that code, clears both flags
' and in most cases restarts PollingTimer. Tab selection hides every tab control and then shows
' exactly one, optionally after a password dialog, and stores the choice in MainTabIx and
' My.Settings.MainTabPg. The remaining helpers write registers for the harmonic channel and the
' device clock, rescale the THD and scope charts, and clamp incoming values into the limits of
' NumericUpDown and ComboBox controls.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel.ByteConverter
Imports System.Net.Sockets
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits Form

    ''' <summary>
    ''' Finds the key in allSenderDict whose value equals SndInpTypeStr, then copies the pairs of
    ''' listOfSenderValuesDict at that key into page SndPgIxTmp of SndTable, with the key in column
    ''' 0 and the value in column 1, in enumeration order. The scan does not stop at a match, so if
    ''' several entries hold the same string, the last one enumerated is used. Exceptions are shown
    ''' only when ShowErrors is True and are otherwise swallowed.
    ''' </summary>
    Private Sub FindIndexSetSenderTable(ByVal SndInpTypeStr As String, ByVal SndPgIxTmp As Integer)

        Dim SenderEnumerator As Dictionary(Of Integer, String).Enumerator
        Dim ValuesEnumerator As Dictionary(Of Integer, Integer).Enumerator
        Dim SenderDictValue As String
        Dim SenderDictKey As Integer
        Dim SenderDictTmp As KeyValuePair(Of Integer, String)
        Dim ValuesDictValue As Integer
        Dim ValuesDictKey As Integer
        Dim ValuesDictTmp As KeyValuePair(Of Integer, Integer)
        Dim FindIndex As Integer = -1
        Dim Ix1 As Integer
        Try
            SenderEnumerator = allSenderDict.GetEnumerator
            While SenderEnumerator.MoveNext
                SenderDictTmp = SenderEnumerator.Current
                SenderDictValue = SenderDictTmp.Value
                SenderDictKey = SenderDictTmp.Key
                If SenderDictValue = SndInpTypeStr Then
                    FindIndex = SenderDictKey
                End If
            End While
            ' -1 means no sender string matched, and in that case SndTable is left untouched.
            If FindIndex <> -1 Then
                Ix1 = 0
                ValuesEnumerator = listOfSenderValuesDict(FindIndex).GetEnumerator
                While ValuesEnumerator.MoveNext
                    ValuesDictTmp = ValuesEnumerator.Current
                    ValuesDictValue = ValuesDictTmp.Value
                    ValuesDictKey = ValuesDictTmp.Key
                    ' Ix1 counts rows from 0, so a values dictionary with three pairs fills rows
                    ' 0..2 of the page, and any later rows of that page keep their earlier
                    ' contents.
                    SndTable(SndPgIxTmp, Ix1, 0) = ValuesDictKey
                    SndTable(SndPgIxTmp, Ix1, 1) = ValuesDictValue
                    Ix1 += 1
                End While
            End If
        Catch ex As Exception
            If ShowErrors = True Then
                MessageBox.Show("MainFrm_D500/FindIndexSetSenderTable()-->" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' ScaleIx is used directly as the Y axis maximum. Grid lines are every 5 units up to 40 and
    ''' every 10 above, so 40 gives 8 intervals and 50 gives 5.
    ''' </summary>
    Private Sub SetScale_THD_Graph(ByVal ScaleIx As Integer)

        THDChart.ChartAreas.Item(0).AxisY.Maximum = ScaleIx
        If ScaleIx <= 40 Then
            THDChart.ChartAreas.Item(0).AxisY.MajorGrid.Interval = 5
        ElseIf ScaleIx > 40 Then
            THDChart.ChartAreas.Item(0).AxisY.MajorGrid.Interval = 10
        End If

    End Sub

    ''' <summary>
    ''' Runs the operation selected by RequestType. Each handled case clears FastRqstRspns and
    ''' RequestPending after the routine returns. Cases 1 and 10 do not restart PollingTimer; every
    ''' other listed case does. A RequestType outside 0..17 matches no case and leaves both flags
    ''' unchanged.
    ''' </summary>
    Private Sub HandleRequest()

        Select Case RequestType
            Case 0
                FastRqstRspns = False
                ChngHarmChn()
                RequestPending = False
                PollingTimer.Start()
                ' Re-enables the combo box that CmbBx_HarmChnIx_SelectedIndexChanged disabled
                ' while this request was pending.
                BtnHarmChn_Enbl(True)
            Case 1
                FastRqstRspns = False
                ' The dialog is shown only while protection is on and config mode has not yet been
                ' entered. Once CheckPassWord succeeds, CnfgModeEnable stays True, so later tab
                ' requests go straight to MainTabIx.
                If PassPrtctEnbl = True And CnfgModeEnable = False Then
                    ' CheckPassWord already calls SlctMainTab itself; this call then applies the
                    ' stored configuration page on success.
                    If CheckPassWord() Then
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
                ' The argument comes from the field CounterResetIndex, which must hold the
                ' intended value when the request runs; cases 12 and 13 read SimButton,
                ' CounterSetAddr and CounterSetVal the same way.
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

            Case 10
                FastRqstRspns = False
                ' The boot mode request is the one device operation here that leaves PollingTimer
                ' stopped.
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
                PollingTimer.Start()
            Case 17
                FastRqstRspns = False
                UploadUserOutputs()
                RequestPending = False
                PollingTimer.Start()

        End Select
        Dim Ix1 As Integer
    End Sub

    ''' <summary>
    ''' Shows passForm modally and reads GetSetPassMatch after it closes. A match enables config
    ''' mode; a mismatch disables it and returns to the main view.
    ''' </summary>
    Private Function CheckPassWord() As Boolean

        Dim success As Boolean = False
        passForm.ShowDialog()
        If passForm.GetSetPassMatch = True Then
            ' Tab code 1 matches no case in SlctMainTab, so this call only clears LcdRdDataEnb;
            ' the real configuration page is chosen by the caller.
            SlctMainTab(1)
            CnfgModeEnable = True
            success = True
        Else
            SlctMainTab(0)
            CnfgModeEnable = False
            success = False
        End If

        Return success

    End Function

    ''' <summary>
    ''' Code 0 shows the main view tab control; codes 10 to 80 in steps of 10 each show one
    ''' configuration tab control. LcdRdDataEnb is cleared first and is set again only for code 0
    ''' when that control's first page is selected. Any other code reaches Case Else, so only
    ''' LcdRdDataEnb changes.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        LcdRdDataEnb = False
        Select Case tab

            Case 0
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                ' Only the setting records tab 0; MainTabIx keeps the last configuration code, so
                ' HandleRequest case 1 can return to that page later.
                My.Settings.MainTabPg = 0
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then LcdRdDataEnb = True

            Case 10
                ' Each configuration case hides all controls through AllConfgTbPgUnVisible before
                ' showing its own, so afterwards only that control is visible, and it switches
                ' TbCntrl1_Main to page 1.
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
            Case Else

        End Select
        If tab = 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Docks the eight configuration tab controls and the main view control to fill their parent,
    ''' so whichever one SlctMainTab shows takes the whole area.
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
    ''' Hides all nine tab controls, including the main view one. SlctMainTab calls this before
    ''' showing the one it wants.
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
    ''' The channel value and the address 8194 are placed in the shared fields MBRegisterDataVar and
    ''' MBDtAddrVar, and then Glb_WriteSingleRegister is called with no arguments. HarmChnChck is
    ''' set once that call returns.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = 8194
        Glb_WriteSingleRegister()
        HarmChnChck = True

    End Sub

    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If enbl = True Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Clamps the selected index into 0..HarmChnIxMax, so a SelectedIndex of -1 (nothing selected)
    ''' becomes 0. It then posts request 0 and disables the box until HandleRequest has written the
    ''' channel. Changes are ignored while AllEvntEnb is False.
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
            RequestType = 0
            RequestPending = True
            FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        If AllEvntEnb = True Then
        End If

        ' Steps up only while the index is at most 4, so the highest value this button reaches is
        ' 5.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1

            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx

        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then
        End If

        ' Steps down only from 2 or more, so this button never takes the index below 1.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1

            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx

        End If

    End Sub

    ''' <summary>
    ''' The Y range is symmetric and grows by 1024 per step; index 3 gives -3072..3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ScopeChart.ChartAreas.Item(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas.Item(0).AxisY.Minimum = ScaleIx * -1024

    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        AboutFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Setting Visible does not block, so ConnectStatus and ScanModeActive are checked as they
    ''' stand now, not after the user acts in the connection frame.
    ''' </summary>
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True
        If (ConnectStatus = True) And (ScanModeActive = False) Then
            ScadaStart()
        End If

    End Sub

    ''' <summary>
    ''' Acts only while the Disable item is unchecked. A correct password turns protection off,
    ''' enters config mode and saves the choice. A wrong password keeps protection on and leaves the
    ''' check marks unchanged.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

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
        End If

    End Sub

    ''' <summary>
    ''' A correct password turns protection back on and leaves config mode, so the next tab request
    ''' asks for the password again. A wrong password sets PassPrtctEnbl to False and leaves
    ''' CnfgModeEnable and the check marks as they were.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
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
        End If
    End Sub

    ''' <summary>
    ''' With PC time chosen, the pickers are disabled because SetDeviceTime then reads Now instead
    ''' of them.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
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


    'Format Value from Modul into Decimal Point Number
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        Dim tempval As Decimal
        Dim Ix1 As Integer = 1
        Dim LmtrInt As Integer
        Dim LmtrFrmtInt As Integer
        Dim QtntInt As Integer
        Dim RmnderInt As Integer


        ' Ix1 turns the values into integers only when the step FrmtVal is below 1; for example,
        ' DigAftrPnt 1 gives Ix1 = 10.
        If FrmtVal < 1 Then
            Ix1 = CInt(10 ^ DigAftrPnt)
        End If

        LmtrInt = CInt(Val * Ix1)
        LmtrFrmtInt = CInt(FrmtVal * Ix1)
        ' Rounds down to a multiple of the step. Val 7.37, FrmtVal 0.5 and DigAftrPnt 1 give
        ' LmtrInt 74 (CInt rounds 73.7), LmtrFrmtInt 5, remainder 4, QtntInt 70 and a result of
        ' 7.0. Negative values move toward zero, because Mod keeps the sign of the dividend.
        RmnderInt = LmtrInt Mod LmtrFrmtInt
        QtntInt = LmtrInt - RmnderInt

        tempval = CDec(QtntInt / Ix1)
        ClmpValue = tempval

    End Function


    ''' <summary>
    ''' Builds seven words (year minus 2000, month, day, weekday, hour, minute, second) from the PC
    ''' clock or from the two pickers. It unlocks the device and then writes the words as one block
    ''' of 7 registers at address 5120. A status of 1 means success; any other status shows the
    ''' failure message.
    ''' </summary>
    Private Sub SetDeviceTime()

        Try
            Dim TimeBuf(6) As UInt16
            Dim StatInit As Byte = 0

            If RdBtn_Cnfg_MdPcTm.Checked = True Then
                Dim TmNow As DateTime = Now
                TimeBuf(0) = CInt(TmNow.Year - 2000)
                TimeBuf(1) = CInt(TmNow.Month)
                TimeBuf(2) = CInt(TmNow.Day)
                ' DayOfWeek counts from Sunday = 0 to Saturday = 6.
                TimeBuf(3) = CInt(TmNow.DayOfWeek)

                TimeBuf(4) = CInt(TmNow.Hour)
                TimeBuf(5) = CInt(TmNow.Minute)
                TimeBuf(6) = CInt(TmNow.Second)
            Else
                ' The date parts come from the date picker and the time parts from the separate
                ' time picker.
                TimeBuf(0) = CInt(DtTmPckr_Cnfg_MdDate.Value.Year - 2000)
                TimeBuf(1) = CInt(DtTmPckr_Cnfg_MdDate.Value.Month)
                TimeBuf(2) = CInt(DtTmPckr_Cnfg_MdDate.Value.Day)
                TimeBuf(3) = CInt(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek)

                TimeBuf(4) = CInt(DtTmPckr_Cnfg_MdTime.Value.Hour)
                TimeBuf(5) = CInt(DtTmPckr_Cnfg_MdTime.Value.Minute)
                TimeBuf(6) = CInt(DtTmPckr_Cnfg_MdTime.Value.Second)
            End If


            StatInit = UnLockDevCnfgRdPassWord()
            ' The write is attempted only when the unlock returned 1; otherwise StatInit keeps the
            ' unlock status and the failure message appears.
            If StatInit = 1 Then
                Dim i As Integer
                For i = 0 To 6
                    ' The data, address, words per block and block count are all staged in shared
                    ' fields before Glb_WriteMultiRegister is called.
                    MBWrRegBuf(i) = TimeBuf(i)
                Next i
                MBDtAddrVar = 5120
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                StatInit = Glb_WriteMultiRegister()
            End If
            If StatInit <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)


        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Posts request 9, so the time is taken when HandleRequest runs SetDeviceTime, not at the
    ''' click.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If AllEvntEnb = True Then
            RequestType = 9
            RequestPending = True
            FastRqstRspns = True
        End If

    End Sub

    ''' <summary>
    ''' Reads four groups of up to three digits at fixed positions 1, 5, 9 and 13, so the string
    ''' must use three-digit groups with one separator character between them. A group above 255 is
    ''' capped at 255; for example, 300 becomes 255. IpBuf needs at least four elements. The return
    ''' value rebuilds the address with each octet zero-padded to three digits. A non-numeric group
    ''' makes CInt throw, and this function does not catch it.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim Ix1 As Integer = 0
        Dim dtValInt As Integer = 0
        Dim TmpStr As String = ""

        dtValInt = CInt(Mid(FncStr, 1, 3))
        If dtValInt > 255 Then
            dtValInt = 255
        End If
        IpBuf(0) = dtValInt
        dtValInt = CInt(Mid(FncStr, 5, 3))
        If dtValInt > 255 Then
            dtValInt = 255
        End If
        IpBuf(1) = dtValInt
        dtValInt = CInt(Mid(FncStr, 9, 3))
        If dtValInt > 255 Then
            dtValInt = 255
        End If
        IpBuf(2) = dtValInt
        dtValInt = CInt(Mid(FncStr, 13, 3))
        If dtValInt > 255 Then
            dtValInt = 255
        End If
        IpBuf(3) = dtValInt

        TmpStr = ""
        For Ix1 = 0 To 3
            TmpStr = TmpStr & String.Format("{0:000}", IpBuf(Ix1))
            If Ix1 < 3 Then
                TmpStr = TmpStr & "."
            End If
        Next

        Return TmpStr

    End Function

    ''' <summary>
    ''' Clamps val into Minimum..Maximum before assigning, because setting Value outside that range
    ''' throws; 250 on a control limited to 0..100 gives 100. The Integer, UInt16 and Decimal
    ''' overloads below clamp the same way.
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
            If ShowErrors = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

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
            If ShowErrors = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If ShowErrors = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The Decimal overload keeps fractional values, so the value is not cut to whole numbers
    ''' before the range check.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If ShowErrors = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Treats val as a fixed-point integer with DecimalPlaces implied digits, so 1234 on a control
    ''' with 2 places means 12.34. The scaled value is clamped to Minimum..Maximum. Within range,
    ''' only 0, 1 or 2 places assign Value; with more places, Value is left unchanged.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim p As Integer
        Dim v As Double

        Try
            If val / (10.0 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10.0 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                v = val
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = v
                    Case 1
                        numUpDown.Value = v / 10.0
                    Case 2
                        numUpDown.Value = v / 100.0
                End Select
            End If

        Catch ex As Exception
            If ShowErrors = True Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Caps the index at the last item, so index 7 on a five-item box selects 4. An empty box gets
    ''' -1, which clears the selection. Assigning SelectedIndex raises the box's
    ''' SelectedIndexChanged when the index changes. For CmbBx_HarmChnIx, that posts a request
    ''' unless AllEvntEnb is False.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)

        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If ShowErrors = True Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The Integer overload also maps negative indexes to item 0.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)

        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If ShowErrors = True Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class

End Namespace
