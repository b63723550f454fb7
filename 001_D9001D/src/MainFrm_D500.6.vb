' Drives the main form's switching between the SCADA view and the configuration tab controls,
' gates configuration mode behind the password dialog, sets the scope chart scale, and supplies
' helpers that clamp values into controls and format register words as IP or time text. Most user
' actions don't write to the device here; they only set RequestType, RequestPending and
' FastRqstRspns. The two direct writes, the harmonic channel and the device clock, load the shared
' MB* fields or MBWrRegBuf first and then call an argument-less Glb_Write routine, so that order
' must be kept. All configuration tab controls and the SCADA control fill one area, and visibility
' alone decides which one shows.
Imports System.Windows.Forms.CheckBox
Imports System.Net.Sockets
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Array
Imports System.Threading.Thread
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handled like the other configuration tab controls: docked, hidden and enabled by the same
    ''' helpers and shown by SlctMainTab code 90.
    ''' </summary>
    Friend WithEvents TbCntrl_Synchronization As System.Windows.Forms.TabControl

    ''' <summary>
    ''' One dialog instance is reused by CheckPassWord and both password menu items; each caller
    ''' reads GetSetPassMatch only after ShowDialog returns.
    ''' </summary>
    Dim passForm As New PassFrm

    ''' <summary>
    ''' Scale step for the scope chart's Y axis, 1024 counts per step; the up button stops at 5 and
    ''' the down button stops at 1.
    ''' </summary>
    Dim ScopeChrtSclIx As Integer
    Public RequestPending As Boolean    ' Indicates a Request is pending
    ''' <summary>
    ''' The values set in this file are 0 for a harmonic channel change and 9 for the time adjust
    ''' button.
    ''' </summary>
    Public RequestType As Integer       ' Indicates the Type of request
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public CnfgModeEnable As Boolean    ' Configuration Model Enable or Disable
    ''' <summary>
    ''' While True, OpenConnectionFrame skips ScadaStart.
    ''' </summary>
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Holds the last configuration code from SlctMainTab (10 to 90); code 0 leaves it unchanged.
    ''' </summary>
    Public MainTabIx As Integer
    ''' <summary>
    ''' Mask table indexed by bit number; ChckBitOnValue treats a nonzero AND with Val as the bit
    ''' being on.
    ''' </summary>
    Dim BSET As UShort()

    ''' <summary>
    ''' Shows the password dialog modally and returns the same value it stores in CnfgModeEnable; a
    ''' failed match sends the view back to the SCADA page with code 0.
    ''' </summary>
    Private Function CheckPassWord() As Boolean
        CheckPassWord = False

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

    ''' <summary>
    ''' Takes code 0 for the SCADA view or 10 to 90 in steps of 10 for one configuration control;
    ''' any other code only turns LCD reading off. Each configuration case hides everything, shows
    ''' its one control, selects main tab page 1 and saves the code to My.Settings.MainTabPg so it
    ''' persists.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' Cleared first so LCD reading is off on every configuration page; only case 0 can turn it
        ' back on.
        LcdRdDataEnb = False 'Disable LCD Data Reading

        Select Case tab
            Case 0   ' All View Show
                ' The helper also hides TbCntrl_AllViewScd, so the SCADA control is made visible
                ' again straight after it.
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)      ' Select Scada Tab                
                My.Settings.MainTabPg = 0       ' save the Main Tab selection in the user Setting

                ' LCD reading resumes only when the SCADA control's first page is the selected
                ' one.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True ' Enable LCD Data Reading
                End If

            Case 10 ' All Configuration Devicw Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 10
                My.Settings.MainTabPg = 10

            Case 20 ' All Configuration Generator Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 20
                My.Settings.MainTabPg = 20

            Case 30 ' All Configuration Mains Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 30
                My.Settings.MainTabPg = 30

            Case 40 ' All Configuration Enging Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 40
                My.Settings.MainTabPg = 40

            Case 50 ' All Configuration Sound Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 50
                My.Settings.MainTabPg = 50

            Case 60 ' All Configuration Digital IN Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 60
                My.Settings.MainTabPg = 60

            Case 70 ' All Configuration Digital OUT Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 70
                My.Settings.MainTabPg = 70

            Case 80 ' All Configuration Comm Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 80
                My.Settings.MainTabPg = 80

            Case 90 ' All Configuration Synchronization Config Show
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_Synchronization.Visible = True
                TbCntrl_Synchronization.Show()
                TbCntrl_Synchronization.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)      ' Select Config Tab
                MainTabIx = 90
                My.Settings.MainTabPg = 90

        End Select

        If tab = 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' Every configuration control and the SCADA control fill the same client area and lie on top
    ''' of each other, so only one may be visible at a time; a new configuration control must be
    ''' added here, in AllConfgTbPgUnVisible and in AllConfgTbPgEnbDis.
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
    ''' Hides the SCADA control as well as every configuration control, which is why case 0 of
    ''' SlctMainTab shows it again afterwards.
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
    ''' Affects only the configuration controls; the SCADA control keeps its enabled state.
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
    ''' Glb_WriteSingleRegister takes no arguments, so the channel index and register address are
    ''' placed in the shared fields just before the call. HarmChnChck is set True after the call
    ''' whatever the write returns, replacing the False set by the combo box handler.
    ''' </summary>
    Private Sub ChngHarmChn()
        MBRegisterDataVar = HarmChnIx          ' Number of Bytes corresponds to the no registers.
        MBDtAddrVar = &H2002                   ' Start address of Hamonic Change Register Value
        Glb_WriteSingleRegister()
        HarmChnChck = True

    End Sub

    ''' <summary>
    ''' Called with False by the combo box handler so the channel can't be changed again while the
    ''' request is outstanding.
    ''' </summary>
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If enbl Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Acts only while AllEvntEnb is True, so index changes made while it is False are ignored. The
    ''' index is clamped to 0..HarmChnIxMax, so a SelectedIndex of -1 (no selection) becomes 0. It
    ''' then queues request type 0 with a fast response and locks the combo box.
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

        ' Index 4 steps to 5 (axis ±5120); at 5 nothing changes, so the axis never exceeds ±5120
        ' from this button.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx = ScopeChrtSclIx + 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            ' Saved so the user's scale setting is kept in the settings store.
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx      ' Save the User set Voltage Range Index
        End If

    End Sub

    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click
        If AllEvntEnb = True Then
        End If

        ' Index 2 steps to 1 (±1024); at 1 nothing changes, so the axis never collapses to a zero
        ' range from this button.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx = ScopeChrtSclIx - 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx      ' Save the User set Voltage Range Index
        End If

    End Sub

    ''' <summary>
    ''' Keeps the Y axis symmetric about zero: index 3 gives -3072 to +3072. Index 0 would give a
    ''' zero-height range.
    ''' </summary>
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * (-1024)
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' AllLoopEnable is cleared before the form is disposed, so code keyed on that flag sees it
        ' off before the controls are released.
        AllLoopEnable = False
        Me.Dispose()

        Application.Exit()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' ScadaStart runs only when a connection exists and scan mode isn't active; otherwise only the
    ''' frame is shown.
    ''' </summary>
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True
        If ConnectStatus = True And ScanModeActive = False Then ScadaStart()
    End Sub

    ''' <summary>
    ''' Acts only while the item is unchecked. A correct password turns protection off, turns
    ''' configuration mode on, swaps both check marks and persists UsrSt_PassEnb as False. A wrong
    ''' one leaves protection on, turns configuration mode off and leaves the check marks as they
    ''' are.
    ''' </summary>
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click

        If Not DisableTlStrpMnItm.Checked Then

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

    ''' <summary>
    ''' Acts only while the item is unchecked; a correct password turns protection on, turns
    ''' configuration mode off, swaps both check marks and persists UsrSt_PassEnb as True.
    ''' </summary>
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click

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

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged when the choice moves, so each handler acts only on
    ''' the button that became checked; SetDeviceTime reads the same choice.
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

    ''' <summary>
    ''' Truncates Val down to a multiple of FrmtVal. When FrmtVal is below 1, both values are scaled
    ''' by 10^DigAftrPnt so the remainder is taken on integers: Val 0.17, FrmtVal 0.05, DigAftrPnt 2
    ''' gives 17 Mod 5 = 2, so (17 - 2) / 100 = 0.15. With FrmtVal 5 and Val 23 the factor stays 1
    ''' and the result is 20.
    ''' </summary>
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal
        Dim FctrInt As Integer
        Dim IntegerQuotient As Decimal
        Dim IntegerRemainder As Integer

        FctrInt = 1         'to know the number of digits to be remove --> ex: 0.12; then ClmpVal=0.1
        If FrmtVal < 1 Then
            FctrInt = 10 ^ DigAftrPnt       'power 10^N (N=number of digits after point)
        End If
        ' The conversion to Integer rounds rather than truncates, so any digits beyond DigAftrPnt
        ' are rounded before the step truncation.
        Dim Val_I As Integer = Val * FctrInt
        Dim FrmtVal_I = CInt(FrmtVal * FctrInt)
        ' VB Mod takes the sign of Val, so negative values move toward zero: -17 Mod 5 = -2 gives
        ' -15. A FrmtVal that scales to 0 makes this line throw.
        IntegerRemainder = Val_I Mod FrmtVal_I
        IntegerQuotient = (Val_I - IntegerRemainder) / FctrInt
        Return IntegerQuotient

    End Function

    ''' <summary>
    ''' Builds seven registers holding the year as an offset from 2000, then month, day, day of week
    ''' (Sunday = 0), hour, minute and second. It then unlocks the device and writes them as one
    ''' block at &amp;H1400. Any result other than 1 from the unlock or the write shows the failure
    ''' message, and an exception shows its text.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim WrtRegBuf(6) As UShort
        Dim RetVal As Byte = 0
        Dim I As Integer
        Dim ex As Exception
        Dim ErrMsg As Boolean = True

        Try


            If RdBtn_Cnfg_MdPcTm.Checked = True Then

                ' A single Now snapshot keeps every field from the same instant, so a second or
                ' minute rollover can't split across the registers.
                Dim TmNow As DateTime = Now
                WrtRegBuf(0) = TmNow.Year - 2000  ' Year
                WrtRegBuf(1) = TmNow.Month         ' Month
                WrtRegBuf(2) = TmNow.Day           ' Day
                WrtRegBuf(3) = TmNow.DayOfWeek    ' Day of Week
                WrtRegBuf(4) = TmNow.Hour          ' Hour
                WrtRegBuf(5) = TmNow.Minute        ' Minute
                WrtRegBuf(6) = TmNow.Second        ' Second

            Else

                ' The date fields come from the date picker and the time fields from the separate
                ' time picker.
                WrtRegBuf(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000   ' Year
                WrtRegBuf(1) = DtTmPckr_Cnfg_MdDate.Value.Month         ' Month
                WrtRegBuf(2) = DtTmPckr_Cnfg_MdDate.Value.Day           ' Day
                WrtRegBuf(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek    ' Day of Week
                WrtRegBuf(4) = DtTmPckr_Cnfg_MdTime.Value.Hour          ' Hour
                WrtRegBuf(5) = DtTmPckr_Cnfg_MdTime.Value.Minute        ' Minute
                WrtRegBuf(6) = DtTmPckr_Cnfg_MdTime.Value.Second        ' Second

            End If

            ' Unlock the password : To write to the device.
            RetVal = 0
            ' The write is attempted only if unlocking returns 1. RetVal is then reused for the
            ' write result, so the check below covers both steps.
            RetVal = UnLockDevCnfgRdPassWord()

            If RetVal = 1 Then

                ' Glb_WriteMultiRegister takes no arguments, so the values go through the shared
                ' MBWrRegBuf buffer.
                For I = 0 To 6
                    MBWrRegBuf(I) = WrtRegBuf(I)
                Next

                MBDtAddrVar = &H1400        ' Start address of Device Time
                MBWordOfBlckVar = 7         ' One Block is Complete With 7 Registers
                MBNumOfBlckVar = 1          ' Number of Blocks
                RetVal = Glb_WriteMultiRegister()

            End If
            If RetVal <> 1 Then MsgBox("Write failed... ", vbInformation, MsgBxPrgTitleStr)

        Catch ex
            If ErrMsg Then MsgBox("SetDeviceTime() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Doesn't write the clock itself; it only queues request type 9 with a fast response, and only
    ''' while AllEvntEnb is True.
    ''' </summary>
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click

        If AllEvntEnb Then
            RequestType = 9
            RequestPending = True
            FastRqstRspns = True

        End If

    End Sub

    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf As Byte()) As String


        Dim TmpVal As Integer = 0
        Dim IpStr As String
        Dim I As Integer

        TmpVal = Mid(FncStr, 1, 3)
        If TmpVal > 255 Then TmpVal = 255
        IpBuf(0) = TmpVal

        TmpVal = Mid(FncStr, 5, 3)
        If TmpVal > 255 Then TmpVal = 255
        IpBuf(1) = TmpVal

        TmpVal = Mid(FncStr, 9, 3)
        If TmpVal > 255 Then TmpVal = 255
        IpBuf(2) = TmpVal

        TmpVal = Mid(FncStr, 13, 3)
        If TmpVal > 255 Then TmpVal = 255
        IpBuf(3) = TmpVal

        IpStr = ""

        For I = 0 To 3
            IpStr = IpStr + String.Format("{0:000}", IpBuf(I))
            If I < 3 Then IpStr = IpStr + "."
        Next

        Return IpStr

    End Function

    ''' <summary>
    ''' Clamps into the control's Minimum..Maximum before assigning, because NumericUpDown.Value
    ''' throws when given a value outside that range. The five overloads (Byte, Integer, UShort,
    ''' Single, Decimal) share this logic.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + vbCrLf + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' The Single is converted to Decimal on assignment; a NaN fails both comparisons and then
    ''' throws in that conversion, which lands in the Catch.
    ''' </summary>
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Single)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + vbCrLf + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub


    ''' <summary>
    ''' Treats val as a fixed-point integer scaled by the control's DecimalPlaces: 1234 becomes
    ''' 123.4 with one place or 12.34 with two, and stays 1234 with none. The value is clamped in
    ''' Double, and nothing is assigned when the control has more than two decimal places.
    ''' </summary>
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        Dim valD As Double
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try

            valD = val
            Select Case numUpDown.DecimalPlaces
                Case 1
                    valD = valD / 10
                Case 2
                    valD = valD / 100
            End Select
            If valD > numUpDown.Maximum Then
                valD = numUpDown.Maximum
            ElseIf valD < numUpDown.Minimum Then
                valD = numUpDown.Minimum
            End If
            If numUpDown.DecimalPlaces <= 2 Then numUpDown.Value = CDec(valD)

        Catch err
            If ErrMsg = 1 Then MsgBox("SetNumUpDwnValue() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Clamps the index to the last item, so an empty list leaves no selection (index -1). A UShort
    ''' can't be negative, so the Ix &lt; 0 branch never runs in this overload. Setting
    ''' SelectedIndex raises SelectedIndexChanged; the harmonic channel handler acts only while
    ''' AllEvntEnb is True.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetCmbBxIndex() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' The Integer overload can receive negatives, which map to index 0.
    ''' </summary>
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)
        Dim err As Exception
        Dim ErrMsg As Boolean = True

        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch err
            If ErrMsg = 1 Then MsgBox("SetCmbBxIndex() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Each 16-bit word carries two octets, low byte first: IpVal1 = &amp;H0201 and IpVal2 =
    ''' &amp;H0403 give "001002003004". The output has no dots, unlike RdIpTxtBx, and "" is returned
    ''' on error.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UShort, ByVal IpVal2 As UShort) As String
        Dim IpStr As String
        Dim err As Exception
        Dim ErrMsg As Boolean = 0

        Try
            IpStr = ""

            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And 255, (IpVal1 >> 8) And 255, IpVal2 And 255, (IpVal2 >> 8) And 255)
            CnvrtIpIntToStr = IpStr

        Catch err
            If ErrMsg = 1 Then MsgBox("CnvrtIpIntToStr() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Gives the same undotted 12-digit form from the first four bytes; an array with fewer than
    ''' four bytes throws inside the Try, and "" is returned.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String
        Dim IpStr As String
        Dim err As Exception
        Dim ErrMsg As Boolean = 0

        Try
            IpStr = ""

            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))
            CnvrtIpBytToStr = IpStr

        Catch err
            If ErrMsg = 1 Then MsgBox("CnvrtIpBytToStr() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Puts a fixed date prefix in front of the time so the text reads as a full date-time. The low
    ''' byte is the field before the colon and the high byte the field after it: &amp;H1E08 gives
    ''' 08:30. On an exception the fixed date with 00:00 is returned.
    ''' </summary>
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UShort) As String
        Dim DtTmStr As String

        Try
            DtTmStr = ""

            DtTmStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, (DtTMVal >> 8))
            CnvrtDtTmIntToStr = DtTmStr

        Catch err As Exception
            If False = 1 Then MsgBox("CnvrtDtTmIntToStr() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)
            Return "01.01.2001 00:00"

        End Try

    End Function

    ''' <summary>
    ''' An index outside BSET throws inside the Try, and the result is False.
    ''' </summary>
    Private Function ChckBitOnValue(ByVal Val As UShort, ByVal BitIx As Integer) As Boolean

        Try
            If (Val And BSET(BitIx)) Then
                Return True
            Else
                Return False
            End If

        Catch err As Exception
            If False = 1 Then MsgBox("ChckBitOnValue() : ---> " + err.Message, vbInformation, MsgBxPrgTitleStr)
            Return False

        End Try

    End Function

End Class
End Namespace
