' Glue code for the main form: it switches which configuration tab control is visible, queues
' harmonic-channel and time-adjust requests, scales the scope chart, toggles password protection
' from the menu, and converts or clamps values passed between device registers and WinForms
' controls. Device writes follow one pattern: fill the shared MB variables (address, data or
' MBWrRegBuf, block sizes), then call Glb_WriteSingleRegister or Glb_WriteMultiRegister. Event
' handlers that start device traffic act only while AllEvntEnb is set. They raise RequestType,
' RequestPending and FastRqstRspns instead of talking to the device directly. User choices such as
' the main page and scope scale are persisted through My.Settings.
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Ports
Imports AxWMPLib
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Main tab selected"
    ''' <summary>
    ''' Shows one page group chosen by a code in steps of ten (0 for the overview, 10 to 110 for
    ''' configuration groups) and stores that code in My.Settings.MainTabPg. Configuration codes
    ''' also go into MainTabIx and select page 1 of TbCntrl1_Main, while code 0 selects page 0. A
    ''' code with no matching Case changes nothing except leaving LcdRdDataEnb cleared.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' Cleared up front so LCD data reading stays off on every configuration page; only the
        ' overview branch can turn it back on.
        LcdRdDataEnb = False
        Select Case tab
            Case 0 'Main View All
                ' AllConfgTbPgUnVisible also hides TbCntrl_AllViewScd, so the overview control is
                ' made visible again right after.
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0 ' Main View All
                ' LCD reads resume only when the overview's first sub-page is the one showing.
                If (TbCntrl_AllViewScd.SelectedIndex = 0) Then LcdRdDataEnb = True
            Case 10 'Device Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10
                My.Settings.MainTabPg = 10 ' Device Configuration
            Case 20 'Generator Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20
                My.Settings.MainTabPg = 20 ' Generator Configuration
            Case 30 'Mains Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30
                My.Settings.MainTabPg = 30 ' Mains Configuration
            Case 40 'Engine Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40
                My.Settings.MainTabPg = 40 ' Engine Configuration
            Case 50 'Sound Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50
                My.Settings.MainTabPg = 50 ' Sound Configuration
            Case 60 'AnalogOutputs Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_AnOutputs.Visible = True
                TbCntrl_AnOutputs.Show()
                TbCntrl_AnOutputs.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60
                My.Settings.MainTabPg = 60 'AnalogOutputs Configuration
            Case 70 'Digital IN Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70
                My.Settings.MainTabPg = 70 ' Digital IN Configuration
            Case 80 'Digtal OUT Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80
                My.Settings.MainTabPg = 80 ' Digtal OUT Configuration
            Case 90 'Communication Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 90
                My.Settings.MainTabPg = 90 ' Communication Configuration
            ' This branch matches whatever value MBPollTimeMin holds, and that same value is
            ' written to MainTabIx and the saved setting.
            Case MBPollTimeMin 'Synchronization Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_Synchronization.Visible = True
                TbCntrl_Synchronization.Show()
                TbCntrl_Synchronization.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = MBPollTimeMin
                My.Settings.MainTabPg = MBPollTimeMin ' Synchronization Configuration
            Case 110 'Device DC Configuration
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DcGenParams.Visible = True
                TbCntrl_DcGenParams.Show()
                TbCntrl_DcGenParams.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 110
                My.Settings.MainTabPg = 110 ' Device DC Configuration
        End Select

    End Sub
    ''' <summary>
    ''' Docks these tab controls to Fill so that the one made visible occupies the same client area
    ''' as the others.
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
        TbCntrl_DcGenParams.Dock = DockStyle.Fill
        TbCntrl_AllViewScd.Dock = DockStyle.Fill
    End Sub
    ''' <summary>
    ''' Hides every group, including the overview, so that SlctMainTab can show exactly one
    ''' afterwards.
    ''' </summary>
    Private Sub AllConfgTbPgUnVisible()

        TbCntrl_DevCnfg.Visible = False
        TbCntrl_GensCnfg.Visible = False
        TbCntrl_MainsCnfg.Visible = False
        TbCntrl_EngineCnfg.Visible = False
        TbCntrl_SndCnfg.Visible = False
        TbCntrl_AnOutputs.Visible = False
        TbCntrl_DigINCnfg.Visible = False
        TbCntrl_DigOUTCnfg.Visible = False
        TbCntrl_CommCnfg.Visible = False
        TbCntrl_Synchronization.Visible = False
        TbCntrl_DcGenParams.Visible = False
        TbCntrl_AllViewScd.Visible = False

    End Sub
    ''' <summary>
    ''' Enables or disables the configuration groups together; the overview control is not touched,
    ''' so it stays usable either way.
    ''' </summary>
    Private Sub AllConfgTbPgEnbDis(ByVal sts As Boolean)

        TbCntrl_DevCnfg.Enabled = sts
        TbCntrl_GensCnfg.Enabled = sts
        TbCntrl_MainsCnfg.Enabled = sts
        TbCntrl_EngineCnfg.Enabled = sts
        TbCntrl_SndCnfg.Enabled = sts
        TbCntrl_AnOutputs.Enabled = sts
        TbCntrl_DigINCnfg.Enabled = sts
        TbCntrl_DigOUTCnfg.Enabled = sts
        TbCntrl_CommCnfg.Enabled = sts
        TbCntrl_Synchronization.Enabled = sts
        TbCntrl_DcGenParams.Enabled = sts
    End Sub

#End Region


#Region "Harmonic channel"
    ''' <summary>
    ''' Writes the selected harmonic channel index to holding register 8194 with a single-register
    ''' write. HarmChnChck is set only after the write call returns.
    ''' </summary>
    Private Sub ChngHarmChn()
        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = 8194
        Glb_WriteSingleRegister()
        HarmChnChck = True
    End Sub
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl Then CmbBx_HarmChnIx.Enabled = True Else CmbBx_HarmChnIx.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs only while AllEvntEnb is set, so code that assigns the selection without the flag does
    ''' not queue a device request.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        If AllEvntEnb Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex

            ' SelectedIndex is -1 when nothing is selected; that case falls to the lower bound and
            ' becomes channel 0.
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If
            ' Marks the channel as not yet confirmed until ChngHarmChn runs and sets HarmChnChck
            ' again.
            HarmChnChck = False

            ' Queues request type 0 with fast response; the handler itself performs no device I/O.
            RequestType = 0
            RequestPending = True
            FastRqstRspns = True

            ' Locks the combo so a second change cannot be queued before the first one is handled;
            ' it stays locked until BtnHarmChn_Enbl(True) is called.
            BtnHarmChn_Enbl(False)
        End If

    End Sub
#End Region


#Region "Scope Scale Btns"
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If AllEvntEnb Then

        End If
        ' Limits the scale index to at most 5: an index of 4 steps to 5, and 5 stops here.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If AllEvntEnb Then

        End If
        ' Limits the scale index to at least 1: an index of 2 steps to 1, and 1 stops here.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub

    ''' <summary>
    ''' Sets a symmetric Y range of ScaleIx times 1024, so index 3 gives -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024
    End Sub

#End Region


#Region "Menu events"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clears the shared loop flag before the form is disposed and the application exits.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the connection panel and, when a connection exists and scan mode is off, starts SCADA
    ''' polling through ScadaStart.
    ''' </summary>
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True

        If ConnectStatus And Not (ScanModeActive) Then
            ScadaStart()

        End If

    End Sub

#End Region


#Region "Pass menu events"
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        ' Acts only when protection is not already disabled; clicking the checked item does
        ' nothing.
        If Not (DisableTlStrpMnItm.Checked) Then
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then
                ' A matching password turns protection off, enables configuration mode, flips both
                ' menu checks and persists the choice. A failed match keeps protection on and
                ' configuration mode off.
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
        If Not (EnableTlStrpMnItm.Checked) Then
            passForm.ShowDialog()
            ' A matching password turns protection on, leaves configuration mode, flips both menu
            ' checks and saves the setting.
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

#End Region


#Region "COnfig mode time options"
    ''' <summary>
    ''' CheckedChanged fires on both radio buttons when the selection moves, so each handler acts
    ''' only on the button that became checked.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Unlocks the date and time pickers so SetDeviceTime reads the user-entered values.
    ''' </summary>
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If

    End Sub
#End Region


#Region "Clamp value"

    ''' <summary>
    ''' Rounds Val down to a whole multiple of the step FrmtVal, with the result truncated toward
    ''' zero. When the step is below 1, both numbers are first scaled by 10^DigAftrPnt so the Mod
    ''' works on integers.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        Dim ValMlt As Integer = 1
        Dim TmpVal As Integer
        Dim ValFrmt As Integer
        Dim ValCklck As Integer
        ' With a step of 1 or more, no scaling is applied: Val 17 and step 5 give 17 Mod 5 = 2, so
        ' the result is 15.
        If FrmtVal < 1 Then
            ValMlt = 10 ^ DigAftrPnt
        End If
        ' Example: Val 12.37, step 0.05, two digits gives ValMlt 100, so TmpVal is 1237 and
        ' ValFrmt is 5. Convert.ToInt32 rounds half to even here.
        TmpVal = Convert.ToInt32(Val * ValMlt)
        ValFrmt = Convert.ToInt32(FrmtVal * ValMlt)
        ' Continuing the example, 1237 Mod 5 is 2, so the result is 1235 / 100 = 12.35. If the
        ' scaled step rounds to 0, Mod raises DivideByZeroException to the caller. A negative Val
        ' keeps its sign through Mod, so -12.37 becomes -12.35.
        ValCklck = TmpVal Mod ValFrmt

        ClmpValue = CDec((TmpVal - ValCklck) / ValMlt)

    End Function
#End Region


#Region "Set device time buffer"
    ''' <summary>
    ''' Sends the device a seven-word clock (year since 2000, month, day, weekday, hour, minute,
    ''' second). The clock comes from the PC or from the pickers, depending on the radio choice.
    ''' Writing requires the configuration password unlock to return 1 first.
    ''' </summary>
    Private Sub SetDeviceTime()

        Dim SetDevTimeBuf() As UShort
        Dim RetVal As Byte
        Dim i As Integer
        Try

            ' ReDim with upper bound 6 gives the seven slots the register block needs.
            ReDim SetDevTimeBuf(6)

            If RdBtn_Cnfg_MdPcTm.Checked Then
                Dim TmNow As DateTime = Now
                ' The year is stored as an offset from 2000; a year before 2000 would be negative,
                ' fails the UShort conversion and ends in the Catch.
                SetDevTimeBuf(0) = TmNow.Year - 2000
                SetDevTimeBuf(1) = TmNow.Month
                SetDevTimeBuf(2) = TmNow.Day
                ' DayOfWeek converts with Sunday as 0 through Saturday as 6.
                SetDevTimeBuf(3) = TmNow.DayOfWeek
                SetDevTimeBuf(4) = TmNow.Hour
                SetDevTimeBuf(5) = TmNow.Minute
                SetDevTimeBuf(6) = TmNow.Second

            Else
                SetDevTimeBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                SetDevTimeBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                SetDevTimeBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                SetDevTimeBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                SetDevTimeBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                SetDevTimeBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                SetDevTimeBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If

            RetVal = 0
            ' Any result other than 1 skips the write and falls through to the failure message
            ' below.
            RetVal = UnLockDevCnfgRdPassWord()
            If RetVal = 1 Then

                ' Copies into the shared MBWrRegBuf, which Glb_WriteMultiRegister sends together
                ' with the address and block sizes set next.
                For i = 0 To 6
                    MBWrRegBuf(i) = SetDevTimeBuf(i)

                Next
                ' One block of seven words starting at register 5120.
                MBDtAddrVar = 5120
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                RetVal = Glb_WriteMultiRegister()
            End If
            ' Catches both a failed unlock and a failed write, since RetVal holds whichever step
            ' ran last.
            If RetVal <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)


        Catch ex As Exception
            ' Conversion or write exceptions are reported to the user rather than propagated.
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region


#Region "Btn Adjustment"
    ''' <summary>
    ''' Queues request type 9 with fast response; no device write happens in this handler.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If AllEvntEnb Then

            RequestType = 9
            RequestPending = True
            FastRqstRspns = True

        End If


    End Sub
#End Region


#Region "IP address Read write"
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim i As Integer
        Dim TmpInt As Integer = 0
        ' CInt raises InvalidCastException for non-numeric text, and this method does not catch
        ' it.
        TmpInt = CInt(Mid(FncStr, 1, 3))
        ' Octets above 255 are capped, so "300" is stored as 255; without the cap, the Byte
        ' assignment would overflow.
        If TmpInt > 255 Then TmpInt = 255
        IpBuf(0) = TmpInt

        TmpInt = CInt(Mid(FncStr, 5, 3))
        If TmpInt > 255 Then TmpInt = 255
        IpBuf(1) = TmpInt

        TmpInt = CInt(Mid(FncStr, 9, 3))
        If TmpInt > 255 Then TmpInt = 255
        IpBuf(2) = TmpInt

        TmpInt = CInt(Mid(FncStr, 13, 3))
        If TmpInt > 255 Then TmpInt = 255
        IpBuf(3) = TmpInt

        RdIpTxtBx = ""
        For i = 0 To 3
            RdIpTxtBx = RdIpTxtBx + CStr(String.Format("{0:000}", IpBuf(i)))

            If i < 3 Then RdIpTxtBx = RdIpTxtBx + "."
        Next

    End Function

#End Region


#Region "Set numeric up down values"
    ''' <summary>
    ''' Each SetNumUpDwnValue overload clamps to the control's Minimum and Maximum before assigning.
    ''' This avoids NumericUpDown.Value rejecting out-of-range numbers with
    ''' ArgumentOutOfRangeException. Any remaining exception is swallowed without a message.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        Try
            If CDec(val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf CDec(val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = CDec(val)
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Same clamping for Integer input, which can also be negative and fall below Minimum.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Try
            If CDec(val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf CDec(val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = CDec(val)
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Same clamping for unsigned 16-bit input.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UInt16)
        Try
            If CDec(val) > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf CDec(val) < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = CDec(val)
            End If

        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Decimal input is compared directly without conversion; values with more decimals than the
    ''' control shows are assigned as given.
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
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' val is a raw integer scaled by the control's DecimalPlaces: 1234 shows as 123.4 with one
    ''' place and 12.34 with two. The range check compares val against the limits scaled the same way.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Try
            Dim value As Double
            ' Scale factor matching the displayed decimals, for example 100 for two places, used
            ' to compare the raw integer against the limits.
            Dim scl As Decimal = CDec(10 ^ numUpDown.DecimalPlaces)
            ' Example with one decimal place and Maximum 100.0: the raw value 1234 exceeds 1000,
            ' so the control shows 100.0.
            If val > numUpDown.Maximum * scl Then
                value = CDbl(numUpDown.Maximum)
                numUpDown.Value = numUpDown.Maximum
            ElseIf val < numUpDown.Minimum * scl Then
                value = CDbl(numUpDown.Minimum)
                numUpDown.Value = numUpDown.Minimum
            Else
                value = val
                ' Only 0, 1 or 2 decimal places are handled; any other DecimalPlaces matches no
                ' Case and leaves Value unchanged.
                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = value
                        Exit Select
                    Case 1
                        numUpDown.Value = value / 10
                        Exit Select
                    Case 2
                        numUpDown.Value = value / 100
                        Exit Select
                End Select
            End If
        Catch ex As Exception
            If False Then MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "Set index of comboBox"
    ''' <summary>
    ''' Clamps the index to the item range before selecting. Assigning SelectedIndex raises
    ''' SelectedIndexChanged, so guarded handlers such as the harmonic channel one run if AllEvntEnb
    ''' is set.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)
        Try
            ' On an empty combo, Count - 1 is -1, so the selection is cleared instead of set.
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            If False Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Signed overload: a negative index selects item 0, and one past the end selects the last
    ''' item.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            If False Then MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
#End Region


#Region "Convert Ip format integer to string"
    ''' <summary>
    ''' Builds a 12-digit address string with no separators from two 16-bit registers, taking the
    ''' low byte before the high byte of each.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Try
            CnvrtIpIntToStr = ""
            ' Example: IpVal1 = &HA8C0 and IpVal2 = &H0A01 give 192, 168, 1 and 10, which produce
            ' "192168001010".
            CnvrtIpIntToStr = String.Format("{0:000}{1:000}{2:000}{3:000}", (IpVal1 And &HFF), (IpVal1 >> 8) And &HFF, _
            (IpVal2 And &HFF), (IpVal2 >> 8) And &HFF)

        Catch ex As Exception
            If False Then MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            CnvrtIpIntToStr = ""
        End Try
    End Function
#End Region


#Region "Convert Ip format byte to string"
    ''' <summary>
    ''' Same 12-digit, three-digits-per-octet layout as CnvrtIpIntToStr, taken from the first four
    ''' bytes of the array.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String
        Try
            CnvrtIpBytToStr = ""
            CnvrtIpBytToStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), _
            IpVal(1), IpVal(2), IpVal(3))

        Catch ex As Exception
            ' An array shorter than four bytes, or Nothing, raises an exception here and the
            ' method returns an empty string.
            If False Then MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            CnvrtIpBytToStr = ""
        End Try
    End Function
#End Region


#Region "Convert Date/Time format integer to string"
    ''' <summary>
    ''' Unpacks a register holding the hour in its low byte and the minute in its high byte. The
    ''' result is a time text with a fixed date prefix; only the time part carries data.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Try
            CnvrtDtTmIntToStr = ""
            ' Example: &H1E08 gives hour 8 and minute 30, so the result is "01.01.2001 08:30".
            CnvrtDtTmIntToStr = String.Format("01.01.2001 {0:00}:{1:00}", (DtTMVal And &HFF), (DtTMVal >> 8))

        Catch ex As Exception
            If False Then MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            CnvrtDtTmIntToStr = "01.01.2001 00:00"
        End Try
    End Function

#End Region


#Region "Bit select on"
    ''' <summary>
    ''' Returns True when Val has the bit selected by the BSET(BitIx) mask set.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean

        Try


            ' Any nonzero result of the mask counts as True.
            If Val And BSET(BitIx) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception during the test reports the bit as off.
            If False Then MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChckBitOnValue = False

        End Try
    End Function
#End Region


End Class
End Namespace
