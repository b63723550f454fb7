' Switches the main form between its overview and configuration tab controls, picks the harmonic
' channel, scales the scope chart, toggles password protection and sets the device clock, with
' helpers that put device values into controls. SlctMainTab hides every tab control through
' AllConfgTbPgUnVisible, then shows one and saves the choice in My.Settings, as several other
' handlers do with their own state. Device writes go through shared globals: the address, the data
' or the MBWrRegBuf buffer and the block sizes are set first, and only then is
' Glb_WriteSingleRegister or Glb_WriteMultiRegister called. The channel handler only sets
' RequestPending, RequestType and FastRqstRspns; ChngHarmChn is the step that writes the channel
' and sets HarmChnChck. The SetNumUpDwnValue and SetCmbBxIndex helpers clamp incoming values to
' each control's range and stop exceptions from reaching the caller.
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetDeviceTime reads the date from the first picker and the time from the second, but only
    ''' when the radio button below is unchecked; when it is checked the PC clock is used.
    ''' </summary>
    Friend WithEvents DtTmPckr_Cnfg_MdDate As DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdPcTm As RadioButton

    ''' <summary>
    ''' One password dialog instance serves both protection menu handlers, and its GetSetPassMatch
    ''' result is read after each ShowDialog.
    ''' </summary>
    Private passForm As New PassFrm                                              'D200FI063
    ''' <summary>
    ''' Current scope Y-axis scale step. The up and down buttons keep it within 1 to 5 once it is in
    ''' that range, and each step widens the axis by 1024 in each direction.
    ''' </summary>
    Private ScopeChrtSclIx As Integer                                           'D200FI091

    ''' <summary>
    ''' The harmonic channel handler sets these together to queue a request of type 0; this part of
    ''' the class only sets them and never clears them.
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    ''' <summary>
    ''' Channel index taken from the combo box, clamped to 0..HarmChnIxMax (20 channels) before
    ''' ChngHarmChn writes it.
    ''' </summary>
    Public HarmChnIx As Integer
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' False while a channel change is queued; ChngHarmChn sets it to True after the register
    ''' write.
    ''' </summary>
    Public HarmChnChck As Boolean
    ''' <summary>
    ''' These two flags change only in the protection menu handlers, and only after the password
    ''' dialog has been shown.
    ''' </summary>
    Public PassPrtctEnbl As Boolean
    Public CnfgModeEnable As Boolean
    ''' <summary>
    ''' While True, OpenConnectionFrame does not call ScadaStart.
    ''' </summary>
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Holds the last configuration code, 10 to 80, chosen by SlctMainTab; code 0 leaves it as it
    ''' was.
    ''' </summary>
    Public MainTabIx As Integer

    ''' <summary>
    ''' Mask table indexed by bit number, read by ChckBitOnValue.
    ''' </summary>
    Private BSET As UInt16()

    ''' <summary>
    ''' Cleared on every tab change, and set again only when the overview shows its first sub-page.
    ''' </summary>
    Private LcdRdDataEnb As Boolean


    ''' <summary>
    ''' Code 0 shows the overview tab control on main page 0. Codes 10 to 80, in steps of 10, show
    ''' one configuration tab control on main page 1. The code is saved in My.Settings.MainTabPg,
    ''' and any other code only clears LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' Cleared first so that reading stays off unless the overview case turns it back on.
        LcdRdDataEnb = False

        Select Case tab

            Case 0
                ' Every control is hidden before the chosen one is shown, so only one tab control
                ' is visible at a time.
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0
                ' Reading is enabled only when the overview's first sub-page is the selected one.
                If (TbCntrl_AllViewScd.SelectedIndex = 0) Then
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

            ' Unlike the other configuration cases, this one does not call Select on its tab
            ' control.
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
    ''' Makes all nine tab controls, the overview included, fill their parent, so the one
    ''' SlctMainTab leaves visible takes the whole area.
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
    ''' Hides all nine tab controls, including the overview, so that SlctMainTab can then show
    ''' exactly one.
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
    ''' Enables or disables the eight configuration tab controls together; the overview tab control
    ''' is left as it is.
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
    ''' Writes HarmChnIx to the single register at address 8194. The data and address globals must
    ''' be set before Glb_WriteSingleRegister is called. The change is then marked as done.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = 8194
        Glb_WriteSingleRegister()
        HarmChnChck = True

    End Sub

    ''' <summary>
    ''' Changes only the combo box's Enabled state; the selection handler disables it while a change
    ''' is queued.
    ''' </summary>
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If (enbl) Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Ignored while AllEvntEnb is False. Otherwise it stores the clamped index and queues a
    ''' request, and the register write itself is not done here.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        If (AllEvntEnb) Then

            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex
            ' SelectedIndex is -1 when nothing is selected, and the clamp turns that into 0; any
            ' value above 19 becomes 19.
            If (HarmChnIx > HarmChnIxMax) Then
                HarmChnIx = HarmChnIxMax
            ElseIf (HarmChnIx < 0) Then
                HarmChnIx = 0
            End If
            ' Marks the change as pending and disables the combo box, so a second pick cannot be
            ' queued on top of it.
            HarmChnChck = False
            RequestType = 0
            RequestPending = True

            FastRqstRspns = True         'Please read quick response on next request/response cycle
            BtnHarmChn_Enbl(False)

        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        If (AllEvntEnb) Then

        End If

        ' At 4 the index becomes 5, giving an axis of -5120 to 5120; at 5 or above the click
        ' changes nothing.
        If (ScopeChrtSclIx <= 4) Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        If (AllEvntEnb) Then

        End If

        ' At 2 the index becomes 1, giving an axis of -1024 to 1024; at 1 or below the click
        ' changes nothing.
        If (ScopeChrtSclIx >= 2) Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    ''' <summary>
    ''' Sets a symmetric Y range of ScaleIx times 1024 on the first chart area; a ScaleIx of 3 gives
    ''' -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' AllLoopEnable is cleared before the form is disposed and Application.Exit closes the
        ' message loops.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        AboutFrm.ShowDialog()

    End Sub


    ''' <summary>
    ''' Shows the connection frame, and calls ScadaStart only when ConnectStatus is True and no scan
    ''' is active.
    ''' </summary>
    Private Sub OpenConnectionFrame()

        frmMainConnection.Visible = True
        If (ConnectStatus And (Not ScanModeActive)) Then
            ScadaStart()
        End If

    End Sub

    ''' <summary>
    ''' Turning protection off needs a matching password. The dialog opens only while this item is
    ''' unchecked, so clicking the already checked item does nothing.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        If (DisableTlStrpMnItm.Checked = False) Then
            passForm.ShowDialog()
            If (passForm.GetSetPassMatch) Then
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True

                ' Saved in user settings, so the off state is kept between sessions.
                My.Settings.UsrSt_PassEnb = False

            Else
                PassPrtctEnbl = True   'Reset to TRUE becouse is not passed
                CnfgModeEnable = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Turning protection on also needs the password. On a mismatch protection stays off, the menu
    ''' checks stay as they are, and CnfgModeEnable is not touched.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click

        If (EnableTlStrpMnItm.Checked = False) Then
            passForm.ShowDialog()
            If (passForm.GetSetPassMatch) Then
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False

                My.Settings.UsrSt_PassEnb = True

            Else
                PassPrtctEnbl = False  'Reset to FALSSE becouse is not passed
            End If
        End If

    End Sub


    ''' <summary>
    ''' Rounds Val down to a whole multiple of the step FrmtVal. A step below 1 first scales both
    ''' values by 10^DigAftrPnt so that integer Mod can be used, and the scaled values are rounded
    ''' to Integer. Example: Val 12.37, step 0.05, two digits gives 1237 Mod 5 = 2, so the result is
    ''' 1235/100 = 12.35. FrmtVal must scale to a nonzero integer, or Mod throws.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        Dim Override As Integer = 1
        Dim RtrnVal As Decimal

        If (FrmtVal < 1) Then
            Override = Math.Pow(10, DigAftrPnt)
        End If
        Dim cQuan As Integer
        Dim QuanVaL As Integer = Val * Override
        Dim FrmtQuanVal As Integer = FrmtVal * Override
        cQuan = QuanVaL Mod FrmtQuanVal

        RtrnVal = (QuanVaL - cQuan) / Override

        Return RtrnVal

    End Function

    ''' <summary>
    ''' Builds seven words from the PC clock or from the pickers: year minus 2000, month, day,
    ''' weekday with Sunday as 0, hour, minute and second. It then unlocks device configuration and
    ''' writes the words as one block at 0x1400. Any status other than 1 shows the failure message.
    ''' </summary>
    Private Sub SetDeviceTime()

        Dim MBDateTime(0 To 6) As UInt16
        Dim RtrnStatus As Byte
        Try

            If (RdBtn_Cnfg_MdPcTm.Checked) Then
                ' Now is read once, so every field comes from the same instant.
                Dim TmNow As DateTime = Now
                MBDateTime(0) = TmNow.Year - 2000
                MBDateTime(1) = TmNow.Month
                MBDateTime(2) = TmNow.Day
                MBDateTime(3) = TmNow.DayOfWeek
                MBDateTime(4) = TmNow.Hour
                MBDateTime(5) = TmNow.Minute
                MBDateTime(6) = TmNow.Second
            Else
                MBDateTime(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                MBDateTime(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                MBDateTime(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                MBDateTime(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                MBDateTime(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                MBDateTime(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                MBDateTime(6) = DtTmPckr_Cnfg_MdTime.Value.Second
            End If

            ' RtrnStatus holds the unlock result first and then the write result; the write runs
            ' only when the unlock returns 1.
            RtrnStatus = 0
            RtrnStatus = UnLockDevCnfgRdPassWord()
            If (RtrnStatus = 1) Then
                For i As Integer = 0 To 6
                    ' The words go into the shared buffer that Glb_WriteMultiRegister sends. The
                    ' address, the 7 words per block and the single block must be set before that
                    ' call.
                    MBWrRegBuf(i) = MBDateTime(i)
                Next
                MBDtAddrVar = &H1400  '= 5120
                MBWordOfBlckVar = 7
                MBNumOfBlckVar = 1
                RtrnStatus = Glb_WriteMultiRegister()
            End If
            If RtrnStatus <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)


        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Reads four fixed three-character fields at positions 1, 5, 9 and 13, with one separator
    ''' character between them. Each field above 255 is capped at 255 (a field of 300 becomes 255),
    ''' and the four octets go into IpBuf, which must hold at least four bytes. Returns the octets
    ''' re-padded and dot-separated.
    ''' </summary>
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        Dim i As Integer
        Dim BufVal As Integer = 0

        ' Each Mid result is converted implicitly to Integer, so a field that is empty or not
        ' numeric throws, and nothing in this function catches it.
        BufVal = Mid(FncStr, 1, 3)
        If (BufVal > 255) Then BufVal = 255
        IpBuf(0) = BufVal
        BufVal = Mid(FncStr, 5, 3)
        If (BufVal > 255) Then BufVal = 255
        IpBuf(1) = BufVal
        BufVal = Mid(FncStr, 9, 3)
        If (BufVal > 255) Then BufVal = 255
        IpBuf(2) = BufVal
        BufVal = Mid(FncStr, 13, 3)
        If (BufVal > 255) Then BufVal = 255
        IpBuf(3) = BufVal

        Dim TextIpBuf As String = ""
        ' Every octet is padded to three digits, so 7 becomes 007, with a dot after each of the
        ' first three.
        For i = 0 To 3
            TextIpBuf = TextIpBuf & String.Format("{0:000}", IpBuf(i))
            If (i < 3) Then TextIpBuf = TextIpBuf & "."
        Next

        Return TextIpBuf

    End Function


    ''' <summary>
    ''' Clamps val to Minimum..Maximum before assigning it, so out-of-range device data never
    ''' reaches the Value setter, which throws for values outside that range. The overloads differ
    ''' only in the type of val.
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
            If (False) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Integer form of the same clamp.
    ''' </summary>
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
            If (False) Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' UInt16 form of the same clamp; val is never below zero.
    ''' </summary>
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
            If (False) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Decimal form of the same clamp, for values that already carry their fraction.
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
            If (False) Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' val is the raw integer. The shown value is val divided by 10 for each decimal place, so 1234
    ''' with DecimalPlaces 2 shows 12.34. The range check compares the scaled value with Minimum and
    ''' Maximum.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)

        Dim OutVal As Double
        Try

            ' Scaled once for the range test: 1500 with one decimal place gives 150, and a Maximum
            ' of 100 clamps it to 100.
            OutVal = val / Math.Pow(10, numUpDown.DecimalPlaces)
            If (OutVal > numUpDown.Maximum) Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf (OutVal < numUpDown.Minimum) Then
                numUpDown.Value = numUpDown.Minimum
            Else
                ' The raw value is rescaled again in each case. Only 0, 1 and 2 decimal places are
                ' handled, so with any other DecimalPlaces value no branch sets Value.
                OutVal = val

                Select Case numUpDown.DecimalPlaces
                    Case 0
                        numUpDown.Value = OutVal
                    Case 1
                        numUpDown.Value = OutVal / 10
                    Case 2
                        numUpDown.Value = OutVal / 100
                End Select
            End If

        Catch ex As Exception
            If (False) Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Selects Ix, or the last item when Ix is past the end. With an empty list the clamp gives -1,
    ''' which clears the selection. Setting SelectedIndex raises the combo box's
    ''' SelectedIndexChanged event.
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
            If (False) Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' A negative Ix selects the first item. If the list is also empty, setting index 0 throws; the
    ''' catch swallows it and the selection stays as it was.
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
            If (False) Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The two words hold four octets, low byte first: IpVal1 low, IpVal1 high, IpVal2 low, IpVal2
    ''' high. Each is padded to three digits with no separators, so &amp;H0A01 and &amp;H0302 give
    ''' 001010002003.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String

        Dim IpAddrstr As String

        Try
            IpAddrstr = ""
            IpAddrstr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)
            Return IpAddrstr
        Catch ex As Exception
            If (False) Then
                MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Same twelve-digit form built from a byte array; an array with fewer than four bytes throws,
    ''' and the catch returns an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String

        Dim IpAddrstr As String

        Try
            IpAddrstr = ""
            IpAddrstr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return IpAddrstr
        Catch ex As Exception
            If (False) Then
                MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' After the fixed date text, the low byte is printed as the first time field and the high byte
    ''' as the second, so &amp;H1E08 gives 08:30. A byte above 99 prints three digits.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String
        Dim DateTmStr As String
        Try
            DateTmStr = ""
            DateTmStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, DtTMVal >> 8)
            Return DateTmStr
        Catch ex As Exception
            If (False) Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return "01.01.2001 00:00"
        End Try

    End Function

    ''' <summary>
    ''' Tests Val against the mask BSET(BitIx); a BitIx outside the table throws, and the catch
    ''' returns False.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Integer) As Boolean

        Try
            If ((Val And BSET(BitIx)) <> 0) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If (False) Then
                MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return False
        End Try

    End Function

End Class
End Namespace
