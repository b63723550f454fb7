' Provides helper routines for the main form. They switch between the overview and the setup tab
' controls, queue device requests, scale the scope chart and gate configuration mode behind a
' password. They also clamp or format values for controls and device registers. Page switching
' works because all tab controls are docked to fill the same area and only the chosen one is made
' visible; the page code is stored in MainTabIx and My.Settings.MainTabPg. The harmonic-channel
' and time-adjust handlers do not write to the device themselves. They set RequestType,
' RequestPending and FastRqstRspns. ChngHarmChn and SetDeviceTime do the writes by loading the
' shared MB fields before calling a Glb_ write routine.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One password dialog instance is shared by both protection menu items, so each ShowDialog
    ''' reuses the same form and reads its GetSetPassMatch afterwards.
    ''' </summary>
    Private passForm As New PassFrm
    ''' <summary>
    ''' Kept in the range 1 to 5 by the scale buttons; the chart's Y axis spans plus and minus this
    ''' value times 1024.
    ''' </summary>
    Private ScopeChrtSclIx As Integer
    ' ############################### >>> Main Form global varibles ############################### 
    Public RequestPending As Boolean
    ''' <summary>
    ''' Request code read together with RequestPending: 0 is set by the harmonic-channel change and
    ''' 9 by the time-adjust button.
    ''' </summary>
    Public RequestType As Integer
    ''' <summary>
    ''' Highest valid harmonic channel index, so the selection is clamped to 0..19 (twenty entries).
    ''' </summary>
    Public Const HarmChnIxMax As Integer = 19
    Public PassPrtctEnbl As Boolean
    Public CnfgModeEnable As Boolean
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Only the setup page codes 10 to 90 are stored here; selecting the overview page (0) leaves
    ''' the previous value.
    ''' </summary>
    Public MainTabIx As Integer
    ''' <summary>
    ''' Bit mask table indexed by bit number, read by ChckBitOnValue.
    ''' </summary>
    Private BSET As UShort()
    ' ############################### <<< Main Form global varibles ############################### 
    ' ############################### >>> Main Form controls tools ###############################  
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' Cleared first so that every page except the overview's first page stops LCD data
        ' reading; an unknown tab code also ends up here with nothing else changed.
        LcdRdDataEnb = False
        Select Case tab

            Case 0          ' >>> Master Screen page:
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0
                ' LCD reading is re-enabled only when the overview control is already on its first
                ' page.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True
                End If

            ' Each setup case follows the same order: hide every tab control, show one, switch the
            ' outer control to tab 1, then record the page code in both MainTabIx and the saved
            ' setting.
            Case 10         ' >>> Setup Device page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10
                My.Settings.MainTabPg = 10

            Case 20         ' >>> Setup Generator page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20
                My.Settings.MainTabPg = 20

            ' Unlike the other setup cases, this one does not call Select on its own tab control,
            ' so focus goes straight to the configuration tree.
            Case 30         ' >>> Setup Mains page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30
                My.Settings.MainTabPg = 30


            Case 40         ' >>> Setup Engine page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40
                My.Settings.MainTabPg = 40

            Case 50         ' >>> Setup System page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50
                My.Settings.MainTabPg = 50
            Case 60         ' >>> Setup Digital inputs page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60
                My.Settings.MainTabPg = 60
            Case 70         ' >>> Setup Digital outputs page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70
                My.Settings.MainTabPg = 70
            Case 80         ' >>> Setup Communication page:
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80
                My.Settings.MainTabPg = 80

            Case 90         ' >>> Setup Synchronization power plant page:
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
            ' >>> Do nothing!
        End If
    End Sub

    ''' <summary>
    ''' Docks all ten tab controls to fill, so they stack in the same area and visibility alone
    ''' decides which one is seen.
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
    ''' Hides the overview control too, so callers must make the wanted control visible afterwards.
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
    ''' Affects only the nine setup controls; the overview control keeps its Enabled state.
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
    ''' Passes the channel index through the shared MBRegisterDataVar and MBDtAddrVar fields to
    ''' register address &amp;H2002. It then sets HarmChnChck back to True, which the combo handler
    ''' clears.
    ''' </summary>
    Private Sub ChngHarmChn()
        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = &H2002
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
    ''' SelectedIndex is -1 when nothing is selected, so the lower clamp turns that into channel 0.
    ''' The combo is disabled, and the pending request is marked with type 0 and a fast response.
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
            RequestType = 0
            RequestPending = True
            FastRqstRspns = True
            BtnHarmChn_Enbl(False)
        End If
    End Sub
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If AllEvntEnb Then
        End If
        ' Allowed only up to index 4, so the largest scale reached is 5; for example, 4 becomes 5
        ' and the axis spans -5120 to 5120.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If AllEvntEnb Then
        End If
        ' Allowed only from index 2, so the smallest scale reached is 1 (axis -1024 to 1024).
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub
    ''' <summary>
    ''' The Y axis limits are symmetric about zero; a scale index of 3 gives -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = (ScaleIx * 1024)
        ScopeChart.ChartAreas(0).AxisY.Minimum = (ScaleIx * -1024)
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles ExitToolStripMenuItem.Click
        ' The loop flag is cleared before the form is disposed and the application exits.
        AllLoopEnable = False
        Dispose()
        Application.Exit()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) _
                                        Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True
        ' The scan is started only when a connection exists and scan mode is not already active.
        If ConnectStatus And Not (ScanModeActive) Then
            ScadaStart()
        End If
    End Sub
    Private Sub DisableTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs) Handles DisableTlStrpMnItm.Click
        ' Acts only when protection is not already disabled. On a password match it turns
        ' protection off and configuration mode on, and it swaps the menu checks and saves the
        ' state. On a mismatch it forces protection on and configuration mode off, and the checks
        ' are left unchanged.
        If Not (DisableTlStrpMnItm.Checked) Then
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

    Private Sub EnableTlStrpMnItm_Click(sender As System.Object, e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Acts only when protection is not already enabled. On a password match it turns
        ' protection on and configuration mode off, updates both menu checks and saves True. The
        ' menu checks and saved setting are not touched on a mismatch.
        If Not (EnableTlStrpMnItm.Checked) Then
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
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged
        ' Reacts only when this button becomes checked, so the clear event of the other radio
        ' button has no effect. The device time then comes from the PC clock, and the pickers are
        ' disabled.
        If RdBtn_Cnfg_MdPcTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If
    End Sub
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged
        If RdBtn_Cnfg_MdUsrTm.Checked Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Rounds Val down to a multiple of FrmtVal by working in scaled integers. When FrmtVal is
    ''' below 1 both values are multiplied by 10 to the power DigAftrPnt. For example, Val 2.37,
    ''' FrmtVal 0.05 and 2 digits give 237 and 5; 237 Mod 5 is 2, so the result is 235/100 = 2.35.
    ''' Mod keeps the sign, so for negative input the result moves toward zero: -17 with step 5
    ''' gives -15.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim clmVal, fvlVal, endVar, ExVal As Integer
        clmVal = 1
        If FrmtVal < 1 Then
            clmVal = CInt(10 ^ DigAftrPnt)
        End If
        ' CInt rounds to the nearest integer (halves to even), so digits of Val beyond DigAftrPnt
        ' are rounded before the step is applied.
        endVar = CInt(Val * clmVal)
        fvlVal = CInt(FrmtVal * clmVal)
        ExVal = (endVar Mod fvlVal)
        ClmpValue = CDec((endVar - ExVal) / clmVal)
    End Function
    ''' <summary>
    ''' Builds seven words: year minus 2000, month, day, DayOfWeek (Sunday is 0), hour, minute and
    ''' second. They are written as one block to address &amp;H1400, but only when
    ''' UnLockDevCnfgRdPassWord returns 1. Any exception, such as a year before 2000 overflowing the
    ''' UShort conversion, is caught and nothing is written.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim WrBuf As UShort()
        Dim i As Integer
        Dim RtnVl As Byte
        Dim ex As Exception
        Try
            WrBuf = New UShort(6) {}
            If RdBtn_Cnfg_MdPcTm.Checked Then
                Dim TmNow As DateTime = Now
                WrBuf(0) = CType(TmNow.Year - 2000, UShort)
                WrBuf(1) = CType(TmNow.Month, UShort)
                WrBuf(2) = CType(TmNow.Day, UShort)
                WrBuf(3) = CType(TmNow.DayOfWeek, UShort)
                WrBuf(4) = CType(TmNow.Hour, UShort)
                WrBuf(5) = CType(TmNow.Minute, UShort)
                WrBuf(6) = CType(TmNow.Second, UShort)
            Else
                ' In user-time mode the date fields come from the date picker and the time fields
                ' from the separate time picker.
                WrBuf(0) = CType(DtTmPckr_Cnfg_MdDate.Value.Year - 2000, UShort)
                WrBuf(1) = CType(DtTmPckr_Cnfg_MdDate.Value.Month, UShort)
                WrBuf(2) = CType(DtTmPckr_Cnfg_MdDate.Value.Day, UShort)
                WrBuf(3) = CType(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek, UShort)
                WrBuf(4) = CType(DtTmPckr_Cnfg_MdTime.Value.Hour, UShort)
                WrBuf(5) = CType(DtTmPckr_Cnfg_MdTime.Value.Minute, UShort)
                WrBuf(6) = CType(DtTmPckr_Cnfg_MdTime.Value.Second, UShort)
            End If

            RtnVl = 0
            RtnVl = UnLockDevCnfgRdPassWord()
            If RtnVl = 1 Then
                ' The buffer is copied into the shared MBWrRegBuf because Glb_WriteMultiRegister
                ' takes its data from the MB fields set below rather than from arguments.
                For i = 0 To 6 Step 1
                    MBWrRegBuf(i) = WrBuf(i)
                Next
                MBDtAddrVar = &H1400
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                RtnVl = Glb_WriteMultiRegister()
            End If
        Catch ex
            If False Then
                MsgBox("SetDeviceTime() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Only queues the request as type 9 with a fast response.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        If AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    ''' <summary>
    ''' Expects the fixed-width form nnn.nnn.nnn.nnn: the three-character fields start at positions
    ''' 1, 5, 9 and 13, and any field above 255 is clamped to 255. The four values are stored in
    ''' IpBuf, which must hold at least four bytes. The returned string has each field zero-padded
    ''' to three digits. A non-numeric field makes CInt throw, and that exception is not caught
    ''' here.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf As Byte()) As String
        Dim iVl, tmVal As Integer
        Dim IPAdd As String
        tmVal = 0
        tmVal = CInt(Mid(FncStr, 1, 3))
        If tmVal > 255 Then
            tmVal = 255
        End If
        IpBuf(0) = tmVal
        tmVal = CInt(Mid(FncStr, 5, 3))
        If tmVal > 255 Then
            tmVal = 255
        End If
        IpBuf(1) = tmVal
        tmVal = CInt(Mid(FncStr, 9, 3))
        If tmVal > 255 Then
            tmVal = 255
        End If
        IpBuf(2) = tmVal
        tmVal = CInt(Mid(FncStr, 13, 3))
        If tmVal > 255 Then
            tmVal = 255
        End If
        IpBuf(3) = tmVal

        IPAdd = ""
        For iVl = 0 To 3 Step 1
            IPAdd += CType(String.Format("{0:000}", IpBuf(iVl)), String)
            If iVl < 3 Then
                IPAdd += "."
            End If
        Next
        RdIpTxtBx = IPAdd
    End Function
    ''' <summary>
    ''' All four overloads clamp the value into Minimum..Maximum before setting Value, since
    ''' NumericUpDown.Value throws outside that range. Any other exception is caught and ignored.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        Dim ex As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Dim ex As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)
        Dim ex As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Dim ex As Exception
        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If
        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Treats val as a raw integer and divides it according to the control's DecimalPlaces: 1234
    ''' becomes 12.34 with two places and 123.4 with one. Any other DecimalPlaces value leaves the
    ''' control unchanged.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim DcmVlaue As Double
        Dim ex As Exception
        Try
            DcmVlaue = CType(val, Double)
            Select Case numUpDown.DecimalPlaces
                Case 0
                    SetNumUpDwnValue(numUpDown, CDec(DcmVlaue))
                Case 1
                    SetNumUpDwnValue(numUpDown, CDec(DcmVlaue / 10))
                Case 2
                    SetNumUpDwnValue(numUpDown, CDec(DcmVlaue / 100))
            End Select
        Catch ex
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' An index past the end selects the last item; with an empty list, Count - 1 is -1, so the
    ''' selection is cleared.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)
        Dim ex As Exception
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' A negative index selects item 0. If the list is empty, that assignment throws and is
    ''' silently caught.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Dim ex As Exception
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Each 16-bit word holds two octets, low byte first. For example, IpVal1 &amp;H0A01 and IpVal2
    ''' &amp;H0302 give 001, 010, 002 and 003, joined without separators as "001010002003".
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String
        Dim StrIp As String
        Dim ex As Exception
        Try
            StrIp = ""
            StrIp = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                  IpVal1 And 255, (IpVal1 >> 8) And 255, _
                                  IpVal2 And 255, (IpVal2 >> 8) And 255)
            CnvrtIpIntToStr = StrIp
        Catch ex
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtIpIntToStr = ""
        End Try
    End Function
    ''' <summary>
    ''' Formats the first four bytes the same way as CnvrtIpIntToStr. An array shorter than four
    ''' throws, which is caught, and an empty string is returned.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String
        Dim StrIp As String
        Dim ex As Exception
        Try
            StrIp = ""
            StrIp = String.Format("{0:000}{1:000}{2:000}{3:000}", _
                                   IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            CnvrtIpBytToStr = StrIp
        Catch ex
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtIpBytToStr = ""
        End Try
    End Function
    ''' <summary>
    ''' The low byte becomes the first two-digit field and the high byte the second, after a fixed
    ''' date prefix; for example, &amp;H1E0E gives low 14 and high 30, so the string ends in
    ''' "14:30". On any exception the fixed string with 00:00 is returned.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UShort) As String
        ' Date and Time: 01.01.2001 14:31
        Dim StrDtTm As String
        Dim ex As Exception
        Try
            StrDtTm = ""
            StrDtTm = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And 255, (DtTMVal >> 8))
            CnvrtDtTmIntToStr = StrDtTm
        Catch ex
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            CnvrtDtTmIntToStr = "01.01.2001 00:00"
        End Try
    End Function
    ''' <summary>
    ''' Masks Val with the table entry for BitIx and returns True when any masked bit is set. Any
    ''' exception, such as BitIx outside the table, yields False.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean
        Dim ex As Exception
        Dim Rslt As Boolean
        Try
            If ((Val And BSET(BitIx)) <> 0) Then
                ChckBitOnValue = True
                Exit Function
            End If
            ChckBitOnValue = False
        Catch ex
            Rslt = False
            If Rslt Then
                MsgBox("ChckBitOnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ChckBitOnValue = False
        End Try
    End Function
    ' ############################### <<< Main Form controls tools ###############################

End Class
End Namespace
