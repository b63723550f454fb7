' Partial form code that switches the visible configuration and display tab sets, handles the
' harmonic channel picker and scope scale, the menu and password items, and writing the clock to
' the device, along with helpers that clamp values into controls and format IP and time words as
' text. Button and combo handlers only queue work by setting RequestType, RequestPending and
' FastRqstRspns. ChngHarmChn and SetDeviceTime talk to the device by loading the shared MB*
' globals first and then calling the Glb_Write routines, so those globals must be set before each
' write call. The AllEvntEnb flag gates the harmonic and clock handlers so they ignore control
' changes while it is off.
Option Explicit On
Imports AquaGauge
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    '*****************************************************************************************************************
    Private passForm As New PassFrm

#Region "Form Class Variable Decleration"
    '==================================================================================================================
    'Class variables decleration
    '==================================================================================================================
    Private ScopeChrtSclIx As Integer

    ''' <summary>
    ''' Request mailbox shared with the rest of the form: a handler stores a request code in
    ''' RequestType and raises RequestPending. Codes used here are 0 (write the harmonic channel,
    ''' then read back) and 9 (set the device clock).
    ''' </summary>
    Public RequestPending As Boolean
    Public RequestType As Integer
    ''' <summary>
    ''' Harmonic channel chosen in CmbBx_HarmChnIx, kept within 0..HarmChnIxMax (20 channels) by the
    ''' change handler before it is sent to register &amp;H2002.
    ''' </summary>
    Public HarmChnIx As Integer
    Public Const HarmChnIxMax As Integer = 19
    ''' <summary>
    ''' Cleared when a new channel is requested and set by ChngHarmChn right after the write call,
    ''' without looking at that call's outcome.
    ''' </summary>
    Public HarmChnChck As Boolean

    Public PassPrtctEnbl As Boolean         'Password protection enabled this flag is set from main settings
    Public CnfgModeEnable As Boolean     'This flag must be set to desired configuration mode (PC based / User defined)

    ''' <summary>
    ''' Tested by OpenConnectionFrame: ScadaStart is only called while this is False.
    ''' </summary>
    Public ScanModeActive As Boolean
    ''' <summary>
    ''' Holds the last configuration selector (10..80) passed to SlctMainTab; selecting the display
    ''' tab (0) leaves it unchanged.
    ''' </summary>
    Public MainTabIx As Integer

    'System device digital inputs variable
    '-------------------------------------
    Private BSET() As UShort



    '==================================================================================================================



    Private LcdRdDataEnb As Boolean         'Is reading LCD data enabled flag (from settings)

#End Region

#Region "Main Form Functions"
    '=========================================================================================================
    'Main tab page select
    '======================
    Private Sub SlctMainTab(ByVal tab As Integer)
        ' Cleared first so that any tab except the display tab with its first sub-page selected
        ' leaves LCD reading off.
        LcdRdDataEnb = False

        ' Selector 0 is the display view; 10..80 in steps of 10 each pick one configuration tab
        ' control. Any other value changes nothing apart from the cleared LCD flag.
        Select Case tab
            Case 0      'Display tab (all view device tabs) ......>
                ' Hiding every tab control first keeps exactly one visible, since all of them are
                ' docked to fill the same area.
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                ' Selector 0 is also the page index of the main tab control, so the display page
                ' is index 0.
                TbCntrl1_Main.SelectTab(tab)
                My.Settings.MainTabPg = tab
                ' Example: display tab chosen while sub-page 0 of TbCntrl_AllViewScd is active
                ' gives LcdRdDataEnb = True; any other sub-page leaves it False.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True
                End If

            Case 10     'configuration tabs in ME screen tabs ....------------------------------------------->
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select()
                TrVw_MainConfig.Select()
                ' Every configuration selector shares main page 1; which configuration set is seen
                ' depends only on which tab control was made visible just above.
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                ' The selector is saved to settings so the same tab set can be restored later.
                My.Settings.MainTabPg = tab
            Case 20
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 30     'mains configurations
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 40     'engine configurations tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 50     'sound configurations tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 60     'digital inputs configurations tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 70     'digital outputs configurations tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab
            Case 80     'calibration config tab
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                ' Selector 80 shows the TbCntrl_CommCnfg tab control.
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = tab
                My.Settings.MainTabPg = tab

        End Select

        If tab = 0 Then Return

        '---------------------------------------------------------------------------------
    End Sub
    '==================================================================================================================

    '================================================================================================================================
    'Fill all configuration tab pages to frame
    '==========================================
    Private Sub AllConfgTbPgFillDock()
        ' Fill docking stacks all these tab controls in the same space; SlctMainTab relies on
        ' visibility alone to decide which one the user sees.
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
    '================================================================================================================================

    '================================================================================================================================
    'Set all configuration tab pages unvisible
    '==========================================
    Private Sub AllConfgTbPgUnVisible()
        ' TbCntrl_AllViewScd is hidden here too, so the display view has to be shown again
        ' explicitly after this call.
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
    ''' Enables or disables every configuration tab control together; TbCntrl_AllViewScd is left
    ''' out, so the display view stays usable either way.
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
    '================================================================================================================================

    '================================================================================================================================
    'change harmonic channel
    '========================
    Private Sub ChngHarmChn()
        ' The shared register value and address must both be loaded before Glb_WriteSingleRegister
        ' runs, because that call reads them from these globals.
        MBRegisterDataVar = HarmChnIx
        MBDtAddrVar = &H2002
        Glb_WriteSingleRegister()
        ' Marks the channel as written no matter what the single-register write returned.
        HarmChnChck = True
    End Sub
    '================================================================================================================================

    '================================================================================================================================
    'Enable harmonic channel select button
    '======================================
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        ' True lets the user pick another harmonic channel; the change handler passes False to
        ' block new picks while one request is still outstanding.
        If enbl = True Then
            CmbBx_HarmChnIx.Enabled = True
        Else
            CmbBx_HarmChnIx.Enabled = False
        End If
    End Sub
    '================================================================================================================================

    '================================================================================================================================
    'Select harmonic channel index
    '==============================
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBx_HarmChnIx.SelectedIndexChanged

        ' With AllEvntEnb off, for example while the form fills controls in code, the change is
        ' ignored and no request is queued.
        If AllEvntEnb = True Then
            HarmChnIx = CmbBx_HarmChnIx.SelectedIndex

            ' SelectedIndex is -1 when nothing is selected; that case falls to channel 0, and any
            ' index above 19 is held at 19.
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If

            HarmChnChck = False

            ' The write itself happens later, in whatever code serves RequestPending; this handler
            ' only records the request.
            RequestType = 0         'this is request for harmonic channel write,after write do read and fill the data
            RequestPending = True
            FastRqstRspns = True
            ' The combo stays disabled until something calls BtnHarmChn_Enbl(True), so one channel
            ' change is in flight at a time.
            BtnHarmChn_Enbl(False)
        Else
            '...do nothing

        End If
        '------------------------------------

    End Sub
    '================================================================================================================================

    '================================================================================================================================
    'harmonic scope chart scale up button event
    '===========================================
    Private Sub Btn_Scope_Graph_Scl_Up_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Up.Click

        If AllEvntEnb = True Then

        End If

        ' Steps up only from 4 or below, so the index tops out at 5, which gives an axis of ±5120.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            ' The chosen step is saved in user settings.
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub
    '================================================================================================================================

    '================================================================================================================================
    'harmonic scope chart scale down button event
    '=============================================
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(sender As Object, e As EventArgs) Handles Btn_Scope_Graph_Scl_Dwn.Click

        If AllEvntEnb = True Then

        End If

        ' Steps down only from 2 or above, so the index bottoms out at 1, an axis of ±1024.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx

        End If

    End Sub
    '================================================================================================================================

    '================================================================================================================================
    ''setting harmonic scope chart scale 
    ''==================================
    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Integer)

        ' The Y range is symmetric around zero in steps of 1024 counts; for example index 3 sets
        ' the maximum to 3072 and the minimum to -3072.
        ScopeChart.ChartAreas(0).AxisY.Maximum = ScaleIx * 1024
        ScopeChart.ChartAreas(0).AxisY.Minimum = ScaleIx * (-1024)

    End Sub
    '================================================================================================================================

#End Region

#Region "Top Bar MenuStrip"
    '*************************************
    'Main program quit
    '====================
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clearing AllLoopEnable first tells the polling loops to stop before the form is disposed
        ' and the application exits.
        AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub
    '*************************************

    '*************************************
    'Abot box event
    '================
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Opened modally, so the main form waits until the About dialog closes.
        AboutFrm.ShowDialog()
    End Sub
    '*************************************

    '*************************************
    'open modbus connection parameter
    '==================================
    Private Sub OpenConnectionFrame()
        frmMainConnection.Visible = True
        ' Starts ScadaStart only when a connection already exists and no scan is running.
        If ConnectStatus = True And ScanModeActive = False Then
            ScadaStart()
        End If
    End Sub
    '*************************************

    '*************************************
    'disable password protection 
    '============================
    Private Sub DisableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles DisableTlStrpMnItm.Click

        ' Clicking the item while it is already checked does nothing; the password dialog only
        ' appears when protection is being switched off.
        If DisableTlStrpMnItm.Checked = True Then
        Else
            ' The same PassFrm instance is reused for every prompt, and GetSetPassMatch reports
            ' the outcome of the dialog that just closed.
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then                    'This get set any action function must use to check the password match true

                ' On a match, protection goes off, configuration mode turns on, the two menu
                ' checks swap, and the new state is saved to settings.
                PassPrtctEnbl = False
                DisableTlStrpMnItm.Checked = True
                EnableTlStrpMnItm.Checked = False
                CnfgModeEnable = True
                My.Settings.UsrSt_PassEnb = PassPrtctEnbl

            Else
                ' On a mismatch, protection and configuration mode are set back in memory only;
                ' the checks and saved settings stay as they were.
                PassPrtctEnbl = True
                CnfgModeEnable = False
            End If
        End If



    End Sub

    Private Sub EnableTlStrpMnItm_Click(sender As Object, e As EventArgs) Handles EnableTlStrpMnItm.Click
        ' As with the disable item, a click on an item that is already checked is ignored.
        If EnableTlStrpMnItm.Checked = True Then
        Else
            passForm.ShowDialog()
            If passForm.GetSetPassMatch Then                    'This get set any action function must use to check the password match true
                ' A match turns protection on, turns configuration mode off, swaps the checks and
                ' saves the state.
                PassPrtctEnbl = True
                DisableTlStrpMnItm.Checked = False
                EnableTlStrpMnItm.Checked = True
                CnfgModeEnable = False
                My.Settings.UsrSt_PassEnb = PassPrtctEnbl
            Else
                ' A mismatch only clears the in-memory flag; CnfgModeEnable, the menu checks and
                ' the saved setting are left unchanged.
                PassPrtctEnbl = False

            End If
        End If
    End Sub
    '*************************************


#End Region

#Region "configuration mode radio/date-time picker event handler functions"

    '*************************************
    '''' PC based configuration mode
    '''' ============================
    Private Sub RdBtn_Cnfg_MdPcTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdPcTm.CheckedChanged


        ' Only the radio that becomes checked acts. In PC mode the pickers are locked because
        ' SetDeviceTime reads the current PC time instead of them.
        If RdBtn_Cnfg_MdPcTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = False
            DtTmPckr_Cnfg_MdTime.Enabled = False
        End If

    End Sub

    '''' User defined configuration mode
    '''' ==============================
    Private Sub RdBtn_Cnfg_MdUsrTm_CheckedChanged(sender As Object, e As EventArgs) Handles RdBtn_Cnfg_MdUsrTm.CheckedChanged


        ' User-defined mode unlocks both pickers; SetDeviceTime reads the date from one picker and
        ' the time from the other.
        If RdBtn_Cnfg_MdUsrTm.Checked = True Then
            DtTmPckr_Cnfg_MdDate.Enabled = True
            DtTmPckr_Cnfg_MdTime.Enabled = True
        End If

    End Sub
    '*************************************


#End Region

#Region "SET PLC/SCADA REAL TIME CLOCK (RTC)"

    '''' function clamp value
    '''' =========================================================================
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Integer) As Decimal

        ' PntTmp scales decimals to whole numbers. It stays 1 when FrmtVal is 1 or more, so
        ' DigAftrPnt is then ignored.
        Dim PntTmp As Integer = CInt(1)
        Dim PntRslt As Integer
        Dim ValTmp As Integer
        Dim FrmtTmp As Integer
        Dim VltRld As Decimal

        If FrmtVal < 1 Then
            PntTmp = CInt(Math.Pow(10, DigAftrPnt))
        End If

        ' CInt rounds to the nearest integer (halves go to the even neighbour), so digits beyond
        ' DigAftrPnt are rounded before the modulo.
        ValTmp = CInt(Val * PntTmp)
        FrmtTmp = CInt(FrmtVal * PntTmp)

        ' A FrmtVal that scales to 0 makes this Integer Mod throw DivideByZeroException, which is
        ' not caught here.
        PntRslt = ValTmp Mod FrmtTmp                'modolus oparator in vb.net
        ' Rounds down to a multiple of FrmtVal. Example: 12.37, step 0.05, 2 digits gives 1237 Mod
        ' 5 = 2, then (1237-2)/100 = 12.35. Negative inputs move toward zero, because Mod keeps
        ' the sign of the dividend.
        VltRld = ((ValTmp - PntRslt) / PntTmp)

        '----------------------------------------------------------------------
        Return VltRld

    End Function
    '=========================================================================

    '''' SetDeviceTime() function writes time to device
    '''' ==============================================================================================================
    Private Sub SetDeviceTime()

        Dim PassFlg As Byte
        Dim WrRegBuff() As UShort
        Dim ind As Integer
        Try
            ' Seven words in device order: year minus 2000, month, day, day of week (0 = Sunday),
            ' hour, minute, second.
            WrRegBuff = New UShort(6) {}

            '**** collect time into time cnt register set

            If RdBtn_Cnfg_MdPcTm.Checked = True Then
                Dim TmNow As DateTime = Now
                ' A year before 2000 makes this negative, so CUShort throws; the Catch below shows
                ' that as a message and the write is skipped.
                WrRegBuff(0) = CUShort(TmNow.Year - 2000)
                WrRegBuff(1) = CUShort(TmNow.Month)
                WrRegBuff(2) = CUShort(TmNow.Day)
                WrRegBuff(3) = CUShort(TmNow.DayOfWeek)
                WrRegBuff(4) = CUShort(TmNow.Hour)
                WrRegBuff(5) = CUShort(TmNow.Minute)
                WrRegBuff(6) = CUShort(TmNow.Second)
            Else
                WrRegBuff(0) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Year - 2000)
                WrRegBuff(1) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Month)
                WrRegBuff(2) = CUShort(DtTmPckr_Cnfg_MdDate.Value.Day)
                WrRegBuff(3) = CUShort(DtTmPckr_Cnfg_MdDate.Value.DayOfWeek)

                WrRegBuff(4) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Hour)
                WrRegBuff(5) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Minute)
                WrRegBuff(6) = CUShort(DtTmPckr_Cnfg_MdTime.Value.Second)
            End If

            PassFlg = 0
            ' Unlocking must succeed (returns 1) before anything is copied or written; any other
            ' value skips straight to the failure message.
            PassFlg = UnLockDevCnfgRdPassWord()

            If PassFlg = 1 Then

                For ind = 0 To 6

                    ' The shared write buffer is filled only after the unlock, because
                    ' Glb_WriteMultiRegister sends from MBWrRegBuf.
                    MBWrRegBuf(ind) = WrRegBuff(ind)

                Next

                ' One block of seven words starting at &H1400, matching the seven clock words
                ' built above.
                MBDtAddrVar = &H1400    ' system device calender address
                MBWordOfBlckVar = 7     'Word of Block to write into device
                MBNumOfBlckVar = 1      'number of blocks to write into device

                ' The write result reuses PassFlg, so the single message below covers both a
                ' failed unlock and a failed write.
                PassFlg = Glb_WriteMultiRegister()


            End If
            ' No message is shown when the write succeeds.
            If PassFlg <> 1 Then MsgBox("Write failed... ", MsgBoxStyle.Information, MsgBxPrgTitleStr)

        Catch ex As Exception
            MsgBox("SetDeviceTime() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            Return
        End Try

    End Sub

    '================================================================================================================================

    '''' Device time adjust button event
    '''' ======================================
    Private Sub Btn__Cnfg_Mdl_TimeAdj_Click(sender As Object, e As EventArgs) Handles Btn_Cnfg_Mdl_TimeAdj.Click
        ' Only queues request 9; the clock is written later through SetDeviceTime by the code that
        ' serves RequestPending.
        If AllEvntEnb Then
            RequestType = 9     'this is request for changing the device real time clock
            RequestPending = True
            FastRqstRspns = True
        End If
    End Sub
    '================================================================================================================================
#End Region

#Region "set Ip User control functions"

    '''' Read IP address text into byte buffer
    '''' ==============================
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        ' Expects fixed-width text "nnn.nnn.nnn.nnn", with octets at positions 1, 5, 9 and 13.
        ' Text that is too short or not numeric makes CInt throw, and nothing here catches it.
        Dim IpVal As Integer = 0
        Dim BufIx As Integer
        Dim ResStr As String

        IpVal = CInt(Mid(FncStr, 1, 3))
        ' Octets above 255 are held at 255, for example "300" gives 255; a negative value would
        ' make CByte throw.
        If IpVal > 255 Then IpVal = 255
        IpBuf(0) = CByte(IpVal)   'IP Addres address 1

        IpVal = CInt(Mid(FncStr, 5, 3))
        If IpVal > 255 Then IpVal = 255
        IpBuf(1) = CByte(IpVal)   'IP Addres address 2

        ' IP Addres address 3
        IpVal = CInt(Mid(FncStr, 9, 3))
        If IpVal > 255 Then IpVal = 255
        IpBuf(2) = CByte(IpVal)   'IP Addres address 3

        ' IP Addres address 4
        IpVal = CInt(Mid(FncStr, 13, 3))
        If IpVal > 255 Then IpVal = 255
        IpBuf(3) = CByte(IpVal)   'IP Addres address 4

        'Create return String
        ResStr = ""
        For BufIx = 0 To 3
            ResStr = ResStr + String.Format("{0:000}", IpBuf(BufIx))
            If BufIx < 3 Then
                ResStr = ResStr + "."
            End If
        Next

        Return ResStr

    End Function
    '================================================================================================================================

#End Region

#Region "set numerical user controls"

    '****************************************************************************************
    ''''set numeric up down control
    '''' ============================================================================
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Byte)

        ' Each SetNumUpDwnValue overload clamps the value into Minimum..Maximum before assigning
        ' it, so the Value setter never gets an out-of-range value.
        Try

            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            ' The message branch never runs, so any exception here, including one from a
            ' ValueChanged handler, is dropped silently and the control keeps whatever value it
            ' has.
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try
        '----------------------------------------------

    End Sub
    '****************************************************************************************

    '****************************************************************************************
    ''''set numeric up down control
    '''' ============================================================================
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Integer)

        Try

            ' Same clamping for Integer input; for example, 250 on a control with range 0..100
            ' becomes 100.
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try
        '----------------------------------------------

    End Sub
    '****************************************************************************************

    '****************************************************************************************
    ''''set numeric up down control
    '''' ============================================================================
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As UShort)

        Try

            ' Same clamping for a raw UShort register value.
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

            Return
        End Try
        '----------------------------------------------

    End Sub
    '****************************************************************************************

    '****************************************************************************************
    ''''set numeric up down control
    '''' ============================================================================
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Decimal)

        Try

            ' Same clamping for Decimal input, which keeps fractional values intact.
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try
        '----------------------------------------------

    End Sub

    '''' Sets the value of the specified Integer as per decimal places.
    '''' ==============================================================================================================
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Integer)
        ' The max decimal places we can have on num_up control is 2
        Dim value As Double = 0
        Try
            'Check the value against the control's minimum and maximum values.
            value = val / Math.Pow(10, numUpDown.DecimalPlaces)
            If value > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf value < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                ' Example: with DecimalPlaces 1 and val 235, the check uses 23.5, and Case 1 then
                ' sets 23.5; with val 1500 and Maximum 100, the control is set to 100.
                value = val
                Select Case numUpDown.DecimalPlaces
                    Case 0 'No decimal places
                        numUpDown.Value = value
                    Case 1 'One decimal place
                        numUpDown.Value = value / 10
                    Case 2 'Two decimal places
                        numUpDown.Value = value / 100
                    ' With more than two decimal places, an in-range value leaves the control
                    ' unchanged.
                    Case Else
                        'Do nothig
                End Select
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try

    End Sub
    '****************************************************************************************


    '****************************************************************************************
    ''''set combo index 
    '''' ============================================================================
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UShort)

        Try

            ' An empty combo makes Items.Count - 1 equal -1, so any index clears the selection
            ' (SelectedIndex -1); an index past the end selects the last item.
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = CInt(Ix)
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try
        '----------------------------------------------

    End Sub
    '****************************************************************************************


    '****************************************************************************************
    ''''set combo index 
    '''' ============================================================================
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Integer)

        Try

            ' On an empty combo a negative Ix leads to SelectedIndex = 0, which throws; the
            ' exception is swallowed and nothing changes.
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return
        End Try
        '----------------------------------------------

    End Sub
    '****************************************************************************************

    '****************************************************************************************
    '''' Convert Ip INTEGER to STING
    '''' ==============================
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UShort, ByVal IpVal2 As UShort) As String

        Dim IpStr As String

        Try

            IpStr = ""

            ' Each register holds two octets with the low byte first, and the output has no dots.
            ' Example: &HA8C0 and &H0501 give "192168001005".
            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", (IpVal1 And &HFF), (IpVal1 >> 8) And &HFF, IpVal2 And &HFF, (IpVal2 >> 8) And &HFF)

            Return IpStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' An empty string signals that the conversion failed.
            Return ""
        End Try
        '----------------------------------------------

    End Function
    '****************************************************************************************

    '****************************************************************************************
    '''' Convert Ip Byte to Sting
    '''' =================================
    Private Function CnvrtIpBytToStr(ByVal IpVal() As Byte) As String

        Dim IpStr As String

        Try

            IpStr = ""

            ' Needs at least four bytes; a shorter array throws and the function returns an empty
            ' string.
            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))

            Return IpStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return ""
        End Try
        '----------------------------------------------

    End Function
    '****************************************************************************************

    '****************************************************************************************
    ''''Convert UShort to Time String
    '''' ====================================================================
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UShort) As String


        Try

            Dim DtTmStr As String
            DtTmStr = ""

            ' The low byte goes before the colon and the high byte after it, behind a fixed date
            ' prefix. Example: &H1E08 gives "... 08:30".
            DtTmStr = String.Format("01.01.2001 {0:00}:{1:00}", (DtTMVal And &HFF), DtTMVal >> 8)

            Return DtTmStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' The fallback text keeps the same fixed prefix with the time 00:00.
            Return "01.01.2001 00:00"
        End Try


    End Function
    '****************************************************************************************


#End Region

#Region "Set Digital In/Out status (on / off)"
    Private Function ChckBitOnValue(ByVal Val As UShort, ByVal BitIx As Integer) As Boolean

        Try

            ' A bit counts as on when Val shares any bit with the mask BSET(BitIx); the mask is
            ' looked up by index, not computed from BitIx.
            If (Val And BSET(BitIx)) <> 0 Then
                Return True
            Else
                Return False
            End If

            '********************************************************************
        Catch ex As Exception
            If False Then
                MsgBox("ChckBitOnValue() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return False
        End Try


    End Function
    '================================================================================================================================
#End Region


End Class
End Namespace
