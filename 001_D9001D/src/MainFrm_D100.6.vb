' Partial main form code that switches which configuration or status panel is visible, handles the
' harmonic channel, scope scale, password and exit menu actions, and converts between device
' register values and what the controls show. SlctMainTab hides every panel through
' AllConfgTbPgUnVisible before showing one, and records the choice in user settings. Device writes
' go through shared module state: a routine loads MBDtAddrVar, MBRegisterDataVar or MBWrRegBuf and
' then calls a Glb_Write routine. The SetNumUpDwnValue and SetCmbBxIndex overloads clamp values
' before assigning them, so out-of-range register data lands on the nearest limit, and the Cnvrt
' functions unpack bytes stored two per 16-bit word.
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When RdBtn_Cnfg_MdPcTm is unchecked, SetDeviceTime takes year, month, day and weekday from
    ''' this picker and hour, minute and second from DtTmPckr_Cnfg_MdTime.
    ''' </summary>
    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' One dialog instance is reused by both password menu handlers, which read its GetSetPassMatch
    ''' result right after each ShowDialog returns.
    ''' </summary>
    Private passForm As New PassFrm
    ''' <summary>
    ''' The scale buttons keep this between 1 and 5 once a button has been pressed, and each change
    ''' is also saved to My.Settings.ScopeSclIx_UsrSet.
    ''' </summary>
    Dim ScopeChrtSclIx As Integer 'User Set Scale index
    Public RequestType As Integer ' 0 if request is a ReadHoldingRegisters 3 if WriteMultipleRegisters etc 
    'Harm Scope
#Region "Password"
    ''' <summary>
    ''' The menu handlers set this only after a password match, and the choice is also saved to
    ''' My.Settings.UsrSt_PassEnb.
    ''' </summary>
    Public PassPrtctEnbl As Boolean 'Password Protection Enable/ Disable Flag
    Public CnfgModeEnable As Boolean 'User is in Config Mode 'check Configuration Mode
#End Region
#Region "Scan Mode"
#End Region
    ''' <summary>
    ''' Holds the last configuration code from 10 to 80 that SlctMainTab showed.
    ''' </summary>
    Public MainTabIx As Integer

#Region "Bit Shift Array"
    ''' <summary>
    ''' Table of masks indexed by bit number; ChckBitOnValue ANDs one element with a register value
    ''' to test that bit.
    ''' </summary>
    Private BSET() As UShort
#End Region

    ''' <summary>
    ''' Tab codes are 0 for the status view and 10 through 80 in steps of ten for the configuration
    ''' panels; any other code leaves LcdRdDataEnb False and changes nothing else. Every case hides
    ''' all panels first, so exactly one panel ends up visible, and writes its code to
    ''' My.Settings.MainTabPg.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)

        ' Cleared first so LCD data reading stays off unless the status view is chosen with its
        ' first page selected.
        LcdRdDataEnb = False
        Select Case tab

            Case Is = 0

                AllConfgTbPgUnVisible()
                'AllViewScd
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)
                My.Settings.MainTabPg = 0
                ' Reading is turned back on only when the status view is on page 0, so switching
                ' to any other page or panel keeps it off.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then

                    LcdRdDataEnb = True
                End If
                Exit Select
                'GeneralCnfg
            Case Is = 10
                ' Every configuration case follows the same pattern: hide the status view and all
                ' panels, show one panel, focus the configuration tree, switch the main tab
                ' control to page 1, and store the code.
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10
                My.Settings.MainTabPg = 10
                Exit Select
                'Generators
            Case Is = 20
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20
                My.Settings.MainTabPg = 20
                Exit Select
                'Utilities
            Case Is = 30
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30
                My.Settings.MainTabPg = 30
                Exit Select
                'Engine
            Case Is = 40
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40
                My.Settings.MainTabPg = 40
                Exit Select
            Case Is = 50
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50
                My.Settings.MainTabPg = 50
                Exit Select
            Case Is = 60
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60
                My.Settings.MainTabPg = 60
                Exit Select
            Case Is = 70
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70
                My.Settings.MainTabPg = 70
                Exit Select
            Case Is = 80
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80
                My.Settings.MainTabPg = 80
                Exit Select


        End Select

    End Sub

    ''' <summary>
    ''' All panels are docked to fill the same area on top of each other, which is why SlctMainTab
    ''' relies on Visible alone to decide which one shows.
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
    ''' The status view TbCntrl_AllViewScd is left out, so it stays usable when the configuration
    ''' panels are disabled.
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
    ''' Sends the selected harmonic channel index as one register write to address &amp;H2002, then
    ''' sets HarmChnChck back to True, undoing the False that the combo box handler sets when the
    ''' user picks a new channel.
    ''' </summary>
    Private Sub ChngHarmChn()

        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = &H2002S
        Call Glb_WriteSingleRegister()

        HarmChnChck = True 'default
    End Sub

    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)
        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Ignored while AllEvntEnb is False, so setting SelectedIndex from code during that time does
    ''' not start a device request.
    ''' </summary>
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        If AllEvntEnb = True Then

            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex                       'Read Selection
            ' Clamps to 0..HarmChnIxMax; a cleared selection gives SelectedIndex -1, which becomes
            ' 0.
            If HarmChnIx > HarmChnIxMax Then                                'Limit Selection
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If

            ' Marks the channel as needing an update and flags a pending read request with fast
            ' response, then locks the combo box so the user cannot change the channel again while
            ' the update runs.
            HarmChnChck = False                                             'Ask for Update
            RequestType = 0                                                 ' 0 if request is a ReadHoldingRegisters 3 if WriteMultipleRegisters etc 
            RequestPending = True                                           'True if master requests something to a slave
            FastRqstRspns = True                                            'Request Fast Response Available to Scada. True/ False
            BtnHarmChn_Enbl(False)                                          'Disable Harm Ch Selection During Update

        End If
    End Sub

    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click
        If AllEvntEnb = True Then

        End If
        ' Index 5 is the highest reachable value, because the increment happens only from 4 or
        ' below.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx = ScopeChrtSclIx + 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If
    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then

        End If
        ' Index 1 is the lowest reachable value, because the decrement happens only from 2 or
        ' above.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx = ScopeChrtSclIx - 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx

        End If
    End Sub

    ''' <summary>
    ''' Sets a symmetric Y range of ScaleIx times 1024; for example index 3 gives -3072 to 3072.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024 'max adc is 1024,    -1024 -> + 1024 Minimum
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * -1024

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' The device update loop flag is cleared before the form is disposed and the application
        ' exits.
        AllLoopEnable = False 'DeviceUpdate Loop Disable
        Dispose()
        Application.Exit()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub


    ''' <summary>
    ''' Shows the connection frame and starts SCADA only when a connection exists and scan mode is
    ''' not active.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True

        If ConnectStatus = True And ScanModeActive = False Then
            ScadaStart()

        End If

    End Sub

    ''' <summary>
    ''' Does nothing if protection is already disabled. On a password match it turns protection off,
    ''' swaps the menu check marks, enters configuration mode and saves the setting; on a mismatch
    ''' protection stays on and configuration mode is turned off.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        If DisableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()                                       'Inform User to Set Password
            If passForm.GetSetPassMatch = True Then 'if password match

                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True                          'Set Config Mode Enable
                My.Settings.UsrSt_PassEnb = False
            Else                                                        'Else Password Match = False
                PassPrtctEnbl = True
                CnfgModeEnable = False

            End If

        End If
    End Sub

    ''' <summary>
    ''' Does nothing if protection is already enabled. On a password match it turns protection on,
    ''' swaps the menu check marks, leaves configuration mode and saves the setting.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click

        If EnableTlStrpMnItm.Checked = False Then
            passForm.ShowDialog()                                       'Inform User to Set Password
            If passForm.GetSetPassMatch = True Then 'if password match

                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False                        'Set Config Mode Disable
                My.Settings.UsrSt_PassEnb = True
            Else                                                        'Else Password Match = False
                PassPrtctEnbl = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Rounds Val toward zero to a multiple of FrmtVal. For a step below 1 both are first scaled by
    ''' 10^DigAftrPnt so integer Mod can be used. Example: Val 12.34, FrmtVal 0.5, DigAftrPnt 1
    ''' gives m 10, 123 Mod 5 = 3, and (123 - 3) / 10 = 12.
    ''' </summary>
    Private Function ClmpValue(Val As Decimal, FrmtVal As Decimal, DigAftrPnt As Integer) As Decimal
        Dim m As Integer = 1

        If FrmtVal < 1 Then
            m = 10 ^ DigAftrPnt
        End If

        ' The conversion to Integer rounds instead of truncating, so 12.36 with m 10 becomes 124
        ' before the Mod.
        Dim IntToClmp As Integer = Val * m 'arrangement of variable number so that can be divided
        Dim IntDiv As Integer = FrmtVal * m

        Dim IntClmpVal As Integer = IntToClmp Mod IntDiv
        ClmpValue = (IntToClmp - IntClmpVal) / m
        Return ClmpValue

    End Function

    ''' <summary>
    ''' Builds seven words (year minus 2000, month, day, weekday with Sunday as 0, hour, minute,
    ''' second) from either the PC clock or the two pickers, unlocks the device, and writes the
    ''' words as one block to address &amp;H1400.
    ''' </summary>
    Private Sub SetDeviceTime()

        Dim ret As Byte
        Dim Dt_TmBuf(6) As UShort
        Dim cntr As Integer
        Try

            If RdBtn_Cnfg_MdPcTm.Checked = True Then
                Dim TmNow As DateTime = Now
                Dt_TmBuf(0) = TmNow.Year - 2000
                Dt_TmBuf(1) = TmNow.Month
                Dt_TmBuf(2) = TmNow.Day
                Dt_TmBuf(3) = TmNow.DayOfWeek
                Dt_TmBuf(4) = TmNow.Hour
                Dt_TmBuf(5) = TmNow.Minute
                Dt_TmBuf(6) = TmNow.Second
            Else
                Dt_TmBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                Dt_TmBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                Dt_TmBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                Dt_TmBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                Dt_TmBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                Dt_TmBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                Dt_TmBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second

            End If

            ret = 0

            ' The write is attempted only if the unlock returns 1; otherwise ret keeps the unlock
            ' result and the failure message below is shown.
            ret = UnLockDevCnfgRdPassWord()

            If ret = 1 Then
                For cntr = 0 To 6
                    MBWrRegBuf(cntr) = Dt_TmBuf(cntr)
                Next

                ' One block of seven words starting at &H1400, matching the seven entries copied
                ' into MBWrRegBuf.
                MBDtAddrVar = &H1400S
                MBWordOfBlckVar = 7S
                MBNumOfBlckVar = 1S

                ret = Glb_WriteMultiRegister()

            End If
            If ret <> 1 Then MsgBox("Write to device failed.", MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)


        Catch ex As Exception
            ' Errors are reported to the user in a message.
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Function RdIpTxtBx(FncStr As String, ByRef IpBuf() As Byte) As String

        Dim ipval As Integer = 0
        Dim LpCnt As Integer = 0
        Dim str As String

        ipval = Mid(FncStr, 1, 3)
        If ipval > 255 Then
            ipval = 255
        End If
        IpBuf(0) = ipval
        ipval = Mid(FncStr, 5, 3)
        If ipval > 255 Then
            ipval = 255
        End If

        IpBuf(1) = ipval

        ipval = Mid(FncStr, 9, 3)
        If ipval > 255 Then
            ipval = 255
        End If
        IpBuf(2) = ipval

        ipval = Mid(FncStr, 13, 3)
        If ipval > 255 Then
            ipval = 255
        End If
        IpBuf(3) = ipval

        str = ""
        For LpCnt = 0 To 3
            str = str & String.Format("{0:000}", IpBuf(LpCnt))

            If LpCnt < 3 Then
                str = str & "."
            End If


        Next

        RdIpTxtBx = str

    End Function

#Region "SetNumUpDwnValue Sub"

    'Sets to maximum if value is bigger than maximum or to minimum if value is smaller than minimun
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
            If False Then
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
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' val is a raw integer with DecimalPlaces implied digits. It is clamped against the limits
    ''' scaled by 10^DecimalPlaces and then divided back down. With one decimal place and Maximum
    ''' 50.0, 123 shows 12.3 and 523 is clamped to 500, showing 50.0. For three or more decimal
    ''' places no case matches and Value is left as it was.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, val As Integer)
        Try
            Dim valDbl As Double 'decimal can't be used, repeating values
            Dim scl As Decimal = CDec(10 ^ numUpDown.DecimalPlaces)
            If val > numUpDown.Maximum * scl Then
                valDbl = numUpDown.Maximum * scl
            ElseIf val < numUpDown.Minimum * scl Then
                valDbl = numUpDown.Minimum * scl
            Else
                valDbl = val
            End If

            Select Case numUpDown.DecimalPlaces
                Case Is = 0
                    numUpDown.Value = valDbl
                Case Is = 1
                    numUpDown.Value = valDbl / 10
                Case Is = 2
                    numUpDown.Value = valDbl / 100
            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "SetCmbBxIndex Sub"

    'Sets to maximum index if index is higher than maximum index or to minimum if lower than minimum index
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, Ix As UShort)
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, Ix As Integer)
        Try
            If Ix > (CmbBx.Items.Count - 1) Then
                CmbBx.SelectedIndex = (CmbBx.Items.Count - 1)
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If
        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#Region "CnfgIp and DtTm from Int String conversion"

    ''' <summary>
    ''' Unpacks two 16-bit words into four bytes, low byte first, and writes each as three
    ''' zero-padded digits with no separators. For example &amp;H0302 and &amp;H0504 give
    ''' "002003004005". On any exception it returns an empty string.
    ''' </summary>
    Private Function CnvrtIpIntToStr(IpVal1 As UShort, IpVal2 As UShort) As String

        Try
            Dim ret As String = ""

            ret = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFFS, (IpVal1 >> 8) And &HFFS, IpVal2 And &HFFS, (IpVal2 >> 8) And &HFFS)
            Return ret
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Writes the first four bytes as twelve digits with no separators, in the same layout as
    ''' CnvrtIpIntToStr; an array shorter than four raises an exception and gives an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(IpVal As Byte()) As String
        Try
            Dim ret As String = ""

            ret = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            Return ret
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    'Converts Int value that contains Date and Time to String 01.01.2001 00:00 for time settings
    Private Function CnvrtDtTmIntToStr(DtTMVal As UShort) As String
        Try

            Dim DtTimStr As String = ""
            'Seconds removed from Screen Cnfg.
            DtTimStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFFS, (DtTMVal >> 8))
            Return DtTimStr
        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return "01.01.2001 00:00"
        End Try
    End Function

#End Region

#Region "ChckBitOnValue"
    ''' <summary>
    ''' Returns True when the BSET mask for BitIx has any bit set in common with Val. An index
    ''' outside BSET, or any other exception, gives False.
    ''' </summary>
    Private Function ChckBitOnValue(Val As UShort, BitIx As Integer) As Boolean
        'Bitleri kontrol etmek için bu method kullanılıyor
        Try
            If (Val And BSET(BitIx)) <> 0 Then
                ChckBitOnValue = True 'Bit on selected
            Else
                ChckBitOnValue = False 'bit off selected
            End If
        Catch ex As Exception
            If False Then
                MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ChckBitOnValue = False
        End Try
    End Function
#End Region

End Class
End Namespace
