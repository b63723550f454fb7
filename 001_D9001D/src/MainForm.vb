' Switches the main window between the live-view tab control and eight configuration tab controls,
' and supplies helpers that clamp values into NumericUpDown and ComboBox controls and format IP
' bytes and times as fixed-width digit strings. Device writes go through shared MBVariable fields:
' the caller fills the address, word count and buffer fields first, then calls a Glb_Write routine
' without arguments, as ChngHarmChn and SetDeviceTime do. The password menu handlers toggle
' PassPrtctEnbl and CnfgModeEnable and save the choice, and the chosen tab code is saved in
' My.Settings. A harmonics channel change only clamps HarmChnIx and raises request flags; the
' register write is done separately by ChngHarmChn.
Imports System
Imports System.Threading.Thread
Imports D9001D.MBVariable

Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Management

Imports System.Configuration 'App.Config File Loading

Imports System.Data
Imports System.Data.SqlClient

Imports System.Math



Imports Microsoft.Win32
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    Friend WithEvents DtTmPckr_Cnfg_MdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_Cnfg_MdTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents RdBtn_Cnfg_MdPcTm As System.Windows.Forms.RadioButton
    Friend WithEvents TrVw_MainScd As System.Windows.Forms.TreeView

    ''' <summary>
    ''' A single dialog instance is reused by both password menu handlers, which read
    ''' GetSetPassMatch after ShowDialog returns.
    ''' </summary>
    Dim passForm As New PassFrm
    ''' <summary>
    ''' The scale buttons move this one step at a time: the up handler never raises it above 5 and
    ''' the down handler never lowers it below 1.
    ''' </summary>
    Dim ScopeChrtSclIx As Int32

    'CE Form
    Public RequestPending As Boolean 'if Necessary request is pending

    Public RequestType As Int32 'Request Type, 0:radio button or register button update, 1: Just Goto For set Register

    Public HarmChnIx As Int32 'Harmonics Channel Index, Refere to Elem from CmbBx_Scope_CH

    ''' <summary>
    ''' Upper clamp for HarmChnIx, so valid channel indexes run from 0 to 19.
    ''' </summary>
    Public Const HarmChnIxMax As Int32 = 19

    ''' <summary>
    ''' Cleared whenever the channel index handler runs, and set again only by ChngHarmChn after it
    ''' writes the channel register.
    ''' </summary>
    Public HarmChnChck As Boolean 'Harmonics Channel has definitely choose and make write at projected register

    Public PassPrtctEnbl As Boolean 'Enable editing protected edit control by PassWord

    Public CnfgModeEnable As Boolean 'Enable access menu in configuration mode

    Public ScanModeActive As Boolean 'Show

    ''' <summary>
    ''' Holds the last configuration code passed to SlctMainTab (10 to 80); case 0 does not change
    ''' it, so after returning to the live view it still holds the previous configuration code.
    ''' </summary>
    Public MainTabIx As Int32

    ''' <summary>
    ''' Indexed by bit number in ChckBitOnValue, each element being the mask for that bit.
    ''' </summary>
    Dim BSET() As UInt16 'mask for bit set

    ''' <summary>
    ''' Cleared on every call to SlctMainTab and set again only when the live view is shown with its
    ''' first page selected.
    ''' </summary>
    Dim LcdRdDataEnb As Boolean

    ''' <summary>
    ''' Tab codes: 0 shows the live view, and 10 through 80 each show one configuration tab control,
    ''' select TrVw_MainConfig and switch TbCntrl1_Main to page 1. Each handled code is stored in
    ''' My.Settings.MainTabPg. An unlisted code changes nothing except clearing LcdRdDataEnb.
    ''' </summary>
    Private Sub SlctMainTab(ByVal tab As Int32)

        LcdRdDataEnb = False

        Select Case tab
            Case 0 'Finish
                ' AllConfgTbPgUnVisible also hides TbCntrl_AllViewScd, so the live view must be
                ' made visible after this call, not before.
                AllConfgTbPgUnVisible()
                TbCntrl_AllViewScd.Visible = True
                TbCntrl_AllViewScd.Show()
                TrVw_MainScd.Select()
                TbCntrl1_Main.SelectTab(0)

                My.Settings.MainTabPg = 0

                ' Live data reading is enabled only for page 0 of the live view; with page 1
                ' selected, for example, LcdRdDataEnb stays False.
                If TbCntrl_AllViewScd.SelectedIndex = 0 Then
                    LcdRdDataEnb = True
                End If

            Case 10 'Finish
                ' Each configuration case hides the live view, hides everything, and then reveals
                ' only its own tab control, so exactly one of the nine is visible afterwards.
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DevCnfg.Visible = True
                TbCntrl_DevCnfg.Show()
                TbCntrl_DevCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 10

                My.Settings.MainTabPg = 10

            Case 20 'Finish

                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_GensCnfg.Visible = True
                TbCntrl_GensCnfg.Show()
                TbCntrl_GensCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 20

                My.Settings.MainTabPg = 20

            Case 30 'Finished
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_MainsCnfg.Visible = True
                TbCntrl_MainsCnfg.Show()
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 30


                My.Settings.MainTabPg = 30

            Case 40 'Finish
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_EngineCnfg.Visible = True
                TbCntrl_EngineCnfg.Show()
                TbCntrl_EngineCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 40

                My.Settings.MainTabPg = 40


            Case 50 'Finish
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_SndCnfg.Visible = True
                TbCntrl_SndCnfg.Show()
                TbCntrl_SndCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 50

                My.Settings.MainTabPg = 50

            Case 60 'Finish

                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigINCnfg.Visible = True
                TbCntrl_DigINCnfg.Show()
                TbCntrl_DigINCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 60

                My.Settings.MainTabPg = 60

            Case 70 'Finish ---- For release
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_DigOUTCnfg.Visible = True
                TbCntrl_DigOUTCnfg.Show()
                TbCntrl_DigOUTCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 70

                My.Settings.MainTabPg = 70

            Case 80 'Finish
                TbCntrl_AllViewScd.Visible = False
                AllConfgTbPgUnVisible()
                TbCntrl_CommCnfg.Visible = True
                TbCntrl_CommCnfg.Show()
                TbCntrl_CommCnfg.Select() 'DK
                TrVw_MainConfig.Select()
                TbCntrl1_Main.SelectTab(1)
                MainTabIx = 80

                My.Settings.MainTabPg = 80

        End Select


    End Sub

    ''' <summary>
    ''' All nine tab controls fill the same client area and sit on top of one another; SlctMainTab
    ''' keeps just one of them visible at a time.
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
    ''' Hides the live-view control as well as the eight configuration controls.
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
    ''' Affects only the eight configuration controls; the live-view control keeps its Enabled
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

    ' Change Harmonics Chanel
    Private Sub ChngHarmChn()

        ' Glb_WriteSingleRegister takes no arguments, so the value and the register address (8194)
        ' must be placed in the shared MBVariable fields before the call.
        MBVariable.MBRegisterDataVar = HarmChnIx
        MBVariable.MBDtAddrVar = 8194

        MBVariable.Glb_WriteSingleRegister()

        ' Set after the write call without checking any result of it.
        HarmChnChck = True

    End Sub

    'Enable or disable controls for harmonics channel controls
    Private Sub BtnHarmChn_Enbl(ByVal enbl As Boolean)

        If enbl Then
        Else

        End If

    End Sub

    ' Index of Harmonics channel changed
    Private Sub CmbBx_HarmChnIx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Does nothing while AllEvntEnb is False.
        If AllEvntEnb = True Then
            ' Clamps whatever HarmChnIx already holds rather than reading the combo box: 25
            ' becomes 19 and -3 becomes 0.
            If HarmChnIx > HarmChnIxMax Then
                HarmChnIx = HarmChnIxMax
            ElseIf HarmChnIx < 0 Then
                HarmChnIx = 0
            End If

            HarmChnChck = False

            ' No register is written here; the pending flags together with HarmChnChck = False
            ' mark that the channel still has to be sent.
            RequestType = 0 'Set Type of write to 0 ---> for radio button or register button write
            RequestPending = True 'Set if necessary read/write request is pending
            FastRqstRspns = True ' Set Fast response in order to do not execute any other Modbus query

            BtnHarmChn_Enbl(False)

        End If

    End Sub

    ' Click Button_5 - Increase scale of Scope graph
    Private Sub Btn_Scope_Graph_Scl_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbBx_Cnfg_Fnc_DigIN01.SelectedIndexChanged

        If AllEvntEnb Then


        End If

        ' Steps up only from 4 or below: 4 becomes 5, while 5 stays 5. The new index is saved in
        ' My.Settings.ScopeSclIx_UsrSet.
        If ScopeChrtSclIx <= 4 Then
            ScopeChrtSclIx += 1
            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    ' Click Button_4 - Decrease scale of Scope graph
    Private Sub Btn_Scope_Graph_Scl_Dwn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If AllEvntEnb Then


        End If

        ' Steps down only from 2 or above: 2 becomes 1, while 1 stays 1. The new index is saved in
        ' the same setting as the up handler uses.
        If ScopeChrtSclIx >= 2 Then
            ScopeChrtSclIx -= 1

            SetScale_Scope_Graph(ScopeChrtSclIx)
            My.Settings.ScopeSclIx_UsrSet = ScopeChrtSclIx
        End If

    End Sub

    Private Sub SetScale_Scope_Graph(ByVal ScaleIx As Int32)


    End Sub

    ' Exit from Program
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' The loop flag is cleared before the form is disposed and the application exits.
        AllLoopEnable = False

        Dispose()
        Application.Exit()

    End Sub

    '8.4.2012-----AboutToolStripMenuItem_Click
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ' Open Form for Wrk Status
    Private Sub OpenConnectionFrame()

        ' The connection form is shown every time, but ScadaStart runs only when ConnectStatus is
        ' True and no scan is already active, so opening it again during a scan starts nothing
        ' new.
        frmMainConnection.Visible = True

        If ConnectStatus And Not ScanModeActive Then
            ScadaStart()
        End If


    End Sub

    'Disable edit control for data and parameter
    Private Sub DisableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableTlStrpMnItm.Click


        ' Acts only when protection is not already disabled. On a password match, protection turns
        ' off, configuration mode turns on, the menu checks swap and the choice is saved; on a
        ' failed match, protection stays on, configuration mode stays off, and the checks and
        ' saved setting are left as they were.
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

    'Enable password protection of edit controls
    Private Sub EnableTlStrpMnItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableTlStrpMnItm.Click
        ' Acts only when protection is not already enabled. On a password match, protection turns
        ' on, configuration mode turns off, the checks swap and the choice is saved; on a failed
        ' match, the checks and the saved setting are left unchanged.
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

    ' Value: 111111, Format: 000100, After point: 4=1111.1111 -> Result 1111.1100
    Private Function ClmpValue(ByVal Val As Decimal, ByVal FrmtVal As Decimal, ByVal DigAftrPnt As Int32) As Decimal

        ' Cuts Val down to a multiple of FrmtVal. For a FrmtVal below 1, both values are first
        ' scaled by 10^DigAftrPnt so the remainder can be taken in integers. Example: Val
        ' 1111.1111, FrmtVal 0.01, DigAftrPnt 4 gives offset 10000, IntVal 11111111, IntFrmtVal
        ' 100, remainder 11, and result 1111.11. With FrmtVal 5 and Val 1234, the result is 1230.
        Dim IntVal, IntFrmtVal As Int32
        Dim Rmndr As Int32
        Dim Res As Decimal
        Dim iOffset As Int32

        iOffset = 1

        If FrmtVal < 1 Then
            iOffset = 10 ^ DigAftrPnt
        End If

        ' Assigning to Int32 rounds rather than truncates: Val 1234.6 with FrmtVal 5 becomes 1235,
        ' which is already a multiple, so 1235 is returned. A scaled value beyond the Int32 range
        ' throws here, and there is no Try block in this function.
        IntVal = Val * iOffset
        IntFrmtVal = FrmtVal * iOffset

        ' A FrmtVal that scales to 0 makes this an integer Mod by zero, which throws. For a
        ' negative Val the remainder keeps the sign, so -7 with FrmtVal 5 gives -5, cutting toward
        ' zero.
        Rmndr = IntVal Mod IntFrmtVal

        Res = (IntVal - Rmndr) / iOffset

        Return Res

    End Function


    ''' <summary>
    ''' Sends seven words to the device clock: year minus 2000, month, day, day of week, hour,
    ''' minute and second. They come from the PC clock when RdBtn_Cnfg_MdPcTm is checked, otherwise
    ''' from the two pickers. Any exception, including a negative year offset that cannot fit into
    ''' UInt16, is caught silently and nothing is written.
    ''' </summary>
    Private Sub SetDeviceTime()
        Dim NumOfPrg As Byte
        Dim iRegCnt As Int32 'Iterator   

        Try
            Dim IntArrTm(6) As UInt16

            If RdBtn_Cnfg_MdPcTm.Checked Then

                'Year minus 2000 (21st century)
                Dim TmNow As DateTime = Now
                IntArrTm(0) = TmNow.Year - 2000
                IntArrTm(1) = TmNow.Month
                IntArrTm(2) = TmNow.Day
                ' DayOfWeek converts to 0 for Sunday through 6 for Saturday.
                IntArrTm(3) = TmNow.DayOfWeek
                IntArrTm(4) = TmNow.Hour
                IntArrTm(5) = TmNow.Minute
                IntArrTm(6) = TmNow.Second

            Else

                ' The date fields come from the date picker and the time fields from the separate
                ' time picker.
                IntArrTm(0) = DtTmPckr_Cnfg_MdDate.Value.Year - 2000
                IntArrTm(1) = DtTmPckr_Cnfg_MdDate.Value.Month
                IntArrTm(2) = DtTmPckr_Cnfg_MdDate.Value.Day
                IntArrTm(3) = DtTmPckr_Cnfg_MdDate.Value.DayOfWeek
                IntArrTm(4) = DtTmPckr_Cnfg_MdTime.Value.Hour
                IntArrTm(5) = DtTmPckr_Cnfg_MdTime.Value.Minute
                IntArrTm(6) = DtTmPckr_Cnfg_MdTime.Value.Second

            End If


            'Day of week Nedelq

            NumOfPrg = 0

            ' check if regulation registers are locked 
            NumOfPrg = UnLockDevCnfgRdPassWord()
            ' The write is attempted only when the unlock call returns 1; any other result skips
            ' the write without a message.
            If (NumOfPrg = 1) Then

                'Copy data to Reg Buf
                iRegCnt = 0
                ' Copies elements 0 to 6 in order, which matches the seven-word block size set
                ' below.
                Do
                    MBVariable.MBWrRegBuf(iRegCnt) = IntArrTm(iRegCnt)
                    iRegCnt += 1 'Increment Register 
                Loop While iRegCnt <= 6

                ' Address, block length and block count must all be set before
                ' Glb_WriteMultiRegister, which reads them from MBVariable.
                MBVariable.MBDtAddrVar = 5120
                MBVariable.MBWordOfBlckVar = 7 '7 elements
                MBVariable.MBNumOfBlckVar = 1

                NumOfPrg = MBVariable.Glb_WriteMultiRegister()

            End If

            Exit Sub

        Catch ex As Exception
            If False Then
                MsgBox("SetDeviceTime() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

        Exit Sub

    End Sub

    '2013-04-11
    ' Read and Preteich for IP address
    Private Function RdIpTxtBx(ByVal FncStr As String, ByRef IpBuf() As Byte) As String

        ' Expects a fixed-width dotted string and reads segments by position (1-based Mid at 1, 5,
        ' 9 and 13). Each segment over 255 is clamped to 255, so 300 becomes 255. The four bytes
        ' are written into IpBuf, which must hold at least four elements. A non-numeric segment
        ' makes CInt throw, and no Try block catches it here.
        Dim iIpByt As Integer
        Dim RetIpStr As String
        Dim iIpSegment As Int32 = 0

        iIpSegment = CInt(Mid(FncStr, 1, 3))
        If iIpSegment > 255 Then
            iIpSegment = 255
        End If
        IpBuf(0) = CByte(iIpSegment)

        iIpSegment = CInt(Mid(FncStr, 5, 3))
        If iIpSegment > 255 Then
            iIpSegment = 255
        End If
        IpBuf(1) = CByte(iIpSegment)

        iIpSegment = CInt(Mid(FncStr, 9, 3))
        If iIpSegment > 255 Then
            iIpSegment = 255
        End If
        IpBuf(2) = CByte(iIpSegment)

        iIpSegment = CInt(Mid(FncStr, 13, 3))
        If iIpSegment > 255 Then
            iIpSegment = 255
        End If
        IpBuf(3) = CByte(iIpSegment)

        RetIpStr = ""
        ' Rebuilds the string with every byte padded to three digits, so 7 comes back as 007,
        ' joined by dots after the first three bytes.
        For iIpByt = 0 To 3
            RetIpStr = RetIpStr + String.Format("{0:000}", IpBuf(iIpByt))
            If iIpByt < 3 Then
                RetIpStr = RetIpStr + "."
            End If
        Next

        Return RetIpStr

    End Function

    ''' <summary>
    ''' Clamps val into Minimum..Maximum before assigning it, because NumericUpDown.Value rejects
    ''' values outside that range. The overloads for Byte, Int32, UInt16 and Decimal share the same
    ''' logic and let callers pass register values without converting them.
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

            Return

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try

    End Sub


    ' Disable to change direct index of numeric up down

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Int32)

        Try
            If val > NumUpDwn.Maximum Then
                NumUpDwn.Value = NumUpDwn.Maximum
            ElseIf val < NumUpDwn.Minimum Then
                NumUpDwn.Value = NumUpDwn.Minimum
            Else
                NumUpDwn.Value = val
            End If

            Return
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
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

            Return
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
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

            Return
        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + vbNewLine + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    'Set numeric up down for values with decimal poitns
    Private Sub SetNumUpDwnValuePoints(ByRef numUpDown As NumericUpDown, ByVal val As Int32)

        ' Treats val as a scaled integer with numUpDown.DecimalPlaces implied digits: 1234 with
        ' two places is shown as 12.34. The range test uses the scaled value, so with one place
        ' and a Maximum of 50.0, the value 600 (60.0) sets the control to 50.0. For three or more
        ' places, no case matches and the value is left unchanged.
        Dim Val_Dbl As Double
        Dim iPntNr As Int32

        Try
            If val / (10 ^ numUpDown.DecimalPlaces) > numUpDown.Maximum Then
                numUpDown.Value = numUpDown.Maximum
            ElseIf val / (10 ^ numUpDown.DecimalPlaces) < numUpDown.Minimum Then
                numUpDown.Value = numUpDown.Minimum
            Else
                Val_Dbl = val

                Select Case numUpDown.DecimalPlaces

                    Case 0
                        numUpDown.Value = Val_Dbl
                    Case 1
                        numUpDown.Value = Val_Dbl / 10
                    Case 2
                        numUpDown.Value = Val_Dbl / 100
                End Select

            End If

            Return

        Catch ex As Exception
            If False Then
                MsgBox("SetNumUpDwnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ' End "Disable to change direct index of numeric up down"

    ' Set index of selecte items 
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As UInt16)

        ' An index past the end selects the last item: with 3 items, 7 selects index 2. For an
        ' empty list, Count - 1 is -1, so SelectedIndex is set to -1, which leaves no selection.
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix

            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ' Set index of selecte items 
    Private Sub SetCmbBxIndex(ByRef CmbBx As ComboBox, ByVal Ix As Int32)

        ' A negative index selects the first item. On an empty list, that assignment of 0 throws,
        ' and the Catch swallows the exception, leaving the selection as it was.
        Try
            If Ix > CmbBx.Items.Count - 1 Then
                CmbBx.SelectedIndex = CmbBx.Items.Count - 1
            ElseIf Ix < 0 Then
                CmbBx.SelectedIndex = 0
            Else
                CmbBx.SelectedIndex = Ix

            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetCmbBxIndex() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Unpacks two 16-bit words low byte first (IpVal1 low, IpVal1 high, IpVal2 low, IpVal2 high)
    ''' into four three-digit groups with no separators, a 12-character string. For example, IpVal1
    ''' = &amp;H010A gives "010001" for the first two groups. The shift binds tighter than And, so
    ''' each high byte is shifted before it is masked.
    ''' </summary>
    Private Function CnvrtIpIntToStr(ByVal IpVal1 As UInt16, ByVal IpVal2 As UInt16) As String

        Dim IpStr As String

        Try
            IpStr = ""

            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal1 And &HFF, IpVal1 >> 8 And &HFF, IpVal2 And &HFF, IpVal2 >> 8 And &HFF)

            Return IpStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            Return ""
        End Try

    End Function


    ''' <summary>
    ''' Formats the first four bytes as zero-padded three-digit groups without separators; an array
    ''' of fewer than four elements throws inside the Try and yields an empty string.
    ''' </summary>
    Private Function CnvrtIpBytToStr(ByVal IpVal As Byte()) As String

        Dim IpStr As String

        Try
            IpStr = ""

            IpStr = String.Format("{0:000}{1:000}{2:000}{3:000}", IpVal(0), IpVal(1), IpVal(2), IpVal(3))

            Return IpStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtIpBytToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            Return ""
        End Try

    End Function


    ' 2013-03-2
    'Convert integer for a Date & Time from export file for configuration to string
    Private Function CnvrtDtTmIntToStr(ByVal DtTMVal As UInt16) As String

        ' The low byte is the hour and the high byte is the minute, both appended to a fixed date
        ' prefix: &H1E08 gives 08:30. The fallback string has the same shape with 00:00.
        Dim DtTmStr As String

        Try
            DtTmStr = ""

            DtTmStr = String.Format("01.01.2001 {0:00}:{1:00}", DtTMVal And &HFF, DtTMVal >> 8)

            Return DtTmStr

        Catch ex As Exception
            If False Then
                MsgBox("CnvrtDtTmIntToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            Return "01.01.2001 00:00" ' Return min data and time
        End Try


    End Function

    'Check if bit is set in specified value
    Private Function ChckBitOnValue(ByVal Val As UInt16, ByVal BitIx As Int32) As Boolean

        ' Returns True when the mask BSET(BitIx) shares any bit with Val. An index outside BSET,
        ' or any other exception, returns False.
        Try
            'Bit is set
            If (Val And BSET(BitIx)) <> 0 Then
                Return True
            End If

            'Default Value - Bit is in off
            Return False

        Catch ex As Exception
            If False Then
                MsgBox("ChckBitOnValue() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            Return False
        End Try

    End Function

End Class ' Parial Class MainForm
End Namespace
